' Stand-in for Microsoft Excel (Microsoft.Office.Interop.Excel): only the members that FrmQuelle's
' import calls. Excel itself is a host program and is not rebuilt; the workbook is read with the
' NuGet package ExcelDataReader (.xls and .xlsx). The import only reads, so Save writes nothing.
Imports System.IO
Imports ExcelDataReader

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlSearchOrder
        xlByRows = 1
        xlByColumns = 2
    End Enum

    Public Enum XlSearchDirection
        xlNext = 1
        xlPrevious = 2
    End Enum

    Public Class Application
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        ''' <summary>
        ''' Excel's Quit ends the application; here it only calls Workbooks.Close, whose body is
        ''' empty.
        ''' </summary>
        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Public ReadOnly Property Application As Application

        Friend Sub New(ByVal app As Application)
            Application = app
        End Sub

        Public Function Open(ByVal Filename As String) As Workbook
            Return New Workbook(Filename)
        End Function

        Public Sub Close()
        End Sub
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As Sheets

        Friend Sub New(ByVal Filename As String)
            Sheets = New Sheets()
            Using Strom As FileStream = File.Open(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using Leser As IExcelDataReader = ExcelReaderFactory.CreateReader(Strom)
                    Do
                        Dim t As New DataTable(Leser.Name)
                        While Leser.Read()
                            While t.Columns.Count < Leser.FieldCount
                                t.Columns.Add()
                            End While
                            Dim Werte(Leser.FieldCount - 1) As Object
                            For n As Integer = 0 To Leser.FieldCount - 1
                                Werte(n) = Leser.GetValue(n)
                            Next
                            t.Rows.Add(Werte)
                        End While
                        Sheets.Liste.Add(New Worksheet(t))
                    Loop While Leser.NextResult()
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Unlike Excel, Save writes nothing.
        ''' </summary>
        Public Sub Save()
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Liste As New List(Of Worksheet)

        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property

        ''' <summary>A sheet by its number (from 1) or by its name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                ' An unknown sheet name gives Nothing here, where Excel raises an error.
                If TypeOf Index Is String Then Return Liste.Find(Function(s) s.Name = CStr(Index))
                Return Liste(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public ReadOnly Property Name As String
        Friend ReadOnly Daten As DataTable

        Friend Sub New(ByVal t As DataTable)
            Name = t.TableName
            Daten = t
        End Sub

        ''' <summary>The sheet's cells, from row 1 and column 1.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property

        Public ReadOnly Property UsedRange As Range
            Get
                ' Always starts at row 1, column 1, where Excel's UsedRange starts at the first
                ' used cell, so offsets taken from it differ when the top rows or left columns are
                ' empty.
                Return New Range(Me, 1, 1)
            End Get
        End Property

        Friend Function Wert(ByVal Zeile As Integer, ByVal Spalte As Integer) As Object
            If Zeile < 1 OrElse Spalte < 1 OrElse Zeile > Daten.Rows.Count OrElse Spalte > Daten.Columns.Count Then Return Nothing
            Dim v As Object = Daten.Rows(Zeile - 1)(Spalte - 1)
            If v Is DBNull.Value Then Return Nothing
            Return v
        End Function
    End Class

    ''' <summary>One cell, or (as Cells and UsedRange) the sheet's cells from that cell on.</summary>
    Public Class Range
        Implements IEnumerable

        Private ReadOnly Blatt As Worksheet
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Friend Sub New(ByVal b As Worksheet, ByVal r As Integer, ByVal c As Integer)
            Blatt = b
            Row = r
            Column = c
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return Me
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Get
                Return New Range(Blatt, Row + CInt(RowIndex) - 1, Column + CInt(ColumnIndex) - 1)
            End Get
        End Property

        Public ReadOnly Property Value(Optional ByVal RangeValueDataType As Object = Nothing) As Object
            Get
                ' The argument is ignored and only the range's first cell is read, where Excel
                ' gives an array for a range of several cells.
                Return Blatt.Wert(Row, Column)
            End Get
        End Property

        ''' <summary>Every cell of the used area, row by row.</summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim Zellen As New List(Of Range)
            For r As Integer = 1 To Blatt.Daten.Rows.Count
                For c As Integer = 1 To Blatt.Daten.Columns.Count
                    Zellen.Add(New Range(Blatt, r, c))
                Next
            Next
            Return Zellen.GetEnumerator()
        End Function

        ''' <summary>
        ''' Searching "*" backwards gives the last cell that holds a value: by rows the one in the
        ''' last used row, by columns the one in the last used column. Nothing when no cell matches.
        ''' </summary>
        Public Function Find(ByVal What As Object, Optional ByVal SearchOrder As XlSearchOrder = XlSearchOrder.xlByRows,
                             Optional ByVal SearchDirection As XlSearchDirection = XlSearchDirection.xlNext,
                             Optional ByVal MatchCase As Object = Nothing) As Range
            Dim Treffer As Range = Nothing
            For r As Integer = 1 To Blatt.Daten.Rows.Count
                For c As Integer = 1 To Blatt.Daten.Columns.Count
                    Dim v As Object = Blatt.Wert(r, c)
                    If v Is Nothing OrElse v.ToString() = "" Then Continue For
                    ' Only the whole value or a lone "*" matches; Excel also handles wildcards
                    ' within the text.
                    If CStr(What) <> "*" AndAlso Not v.ToString().Equals(CStr(What), If(MatchCase IsNot Nothing AndAlso CBool(MatchCase), StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)) Then Continue For
                    Dim Besser As Boolean
                    If Treffer Is Nothing Then
                        Besser = True
                    ElseIf SearchOrder = XlSearchOrder.xlByRows Then
                        Besser = (r > Treffer.Row OrElse (r = Treffer.Row AndAlso c > Treffer.Column)) = (SearchDirection = XlSearchDirection.xlPrevious)
                    Else
                        Besser = (c > Treffer.Column OrElse (c = Treffer.Column AndAlso r > Treffer.Row)) = (SearchDirection = XlSearchDirection.xlPrevious)
                    End If
                    If Besser Then Treffer = New Range(Blatt, r, c)
                Next
            Next
            Return Treffer
        End Function
    End Class
End Namespace
