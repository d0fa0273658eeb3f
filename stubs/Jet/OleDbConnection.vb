' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb), whose Mono version throws
' NotImplementedException. Only the members the VB tools call. A .mdb path opens a SQLite
' database at that path (Mono.Data.Sqlite); "Extended Properties=Excel 8.0" loads the .xls
' workbook (NPOI) into an in-memory SQLite database with one table [Name$] per sheet, read with
' Jet's rules: first row headers, "." in a header read as "#", numbers Double, dates DateTime,
' blanks and cells of a column's minority type DBNull.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports NPOI.SS.UserModel

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection
        ' Table and column names of the open database, for Jet's case-insensitive name matching.
        Private ReadOnly names As New List(Of String)

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Friend ReadOnly Property IsOpen As Boolean
            Get
                Return Sqlite IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' This stub does not check the connection's state: calling Open again replaces Sqlite
        ''' without disposing the old connection, whereas System.Data.OleDb.OleDbConnection throws
        ''' InvalidOperationException on an open connection. A missing file gives
        ''' FileNotFoundException here; Jet reports it as an OleDbException.
        ''' </summary>
        Public Sub Open()
            Dim source As String = Nothing, extended As String = ""
            ' A ConnectionString of Nothing fails here with NullReferenceException, where the
            ' library throws InvalidOperationException. The Provider key is never read, so a
            ' string without one is accepted; the library rejects it with ArgumentException.
            For Each part In ConnectionString.Split(";"c)
                Dim eq = part.IndexOf("="c)
                If eq < 0 Then Continue For
                Dim key = part.Substring(0, eq).Trim()
                If key.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then source = part.Substring(eq + 1).Trim()
                If key.Equals("Extended Properties", StringComparison.OrdinalIgnoreCase) Then extended = part.Substring(eq + 1).Trim(" "c, """"c)
            Next
            ' Jet opens only a file that exists; SQLite would create an empty one.
            If Not File.Exists(source) Then Throw New FileNotFoundException("Could not find file '" & source & "'.", source)
            names.Clear()
            If extended.StartsWith("Excel", StringComparison.OrdinalIgnoreCase) Then
                Sqlite = New SqliteConnection("Data Source=:memory:")
                Sqlite.Open()
                LoadWorkbook(source)
            Else
                Sqlite = New SqliteConnection("Data Source=" & source)
                Sqlite.Open()
                For Each table In Query("SELECT name FROM sqlite_master WHERE type='table'")
                    names.Add(table)
                    For Each column In Query("SELECT name FROM pragma_table_info('" & table.Replace("'", "''") & "')")
                        names.Add(column)
                    Next
                Next
            End If
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Private Function Query(sql As String) As List(Of String)
            Dim result As New List(Of String)
            Using cmd = Sqlite.CreateCommand()
                cmd.CommandText = sql
                Using reader = cmd.ExecuteReader()
                    While reader.Read()
                        result.Add(reader.GetString(0))
                    End While
                End Using
            End Using
            Return result
        End Function

        Private Sub LoadWorkbook(path As String)
            Dim book As IWorkbook
            Using stream = File.OpenRead(path)
                book = WorkbookFactory.Create(stream)
            End Using
            For s = 0 To book.NumberOfSheets - 1
                Dim sheet = book.GetSheetAt(s)
                Dim first = sheet.FirstRowNum, last = sheet.LastRowNum
                Dim left = Integer.MaxValue, right = 0
                For r = first To last
                    Dim row = sheet.GetRow(r)
                    If row Is Nothing OrElse row.LastCellNum <= 0 Then Continue For
                    left = Math.Min(left, row.FirstCellNum) : right = Math.Max(right, row.LastCellNum)
                Next
                Dim table = sheet.SheetName & "$"
                names.Add(table)
                If left >= right Then
                    Exec("CREATE TABLE [" & table & "] ([F1] TEXT)", Nothing)
                    Continue For
                End If
                Dim headers As New List(Of String), types As New List(Of String)
                For c = left To right - 1
                    Dim head = CellValue(sheet.GetRow(first)?.GetCell(c))
                    Dim name = If(head Is Nothing, "F" & (c - left + 1), head.ToString().Replace(".", "#"))
                    headers.Add(name)
                    names.Add(name)
                    ' Jet types a column by the majority of its first 8 data rows.
                    Dim count As New Dictionary(Of String, Integer) From {{"TEXT", 0}, {"DOUBLE", 0}, {"DATETIME", 0}}
                    For r = first + 1 To Math.Min(last, first + 8)
                        Dim value = CellValue(sheet.GetRow(r)?.GetCell(c))
                        If value IsNot Nothing Then count(SqlType(value)) += 1
                    Next
                    types.Add(count.OrderByDescending(Function(kv) kv.Value).First().Key)
                Next
                Dim columns = String.Join(",", headers.Select(Function(h, i) "[" & h & "] " & types(i)))
                Exec("CREATE TABLE [" & table & "] (" & columns & ")", Nothing)
                Dim insert = "INSERT INTO [" & table & "] VALUES (" & String.Join(",", headers.Select(Function(h) "?")) & ")"
                For r = first + 1 To last
                    Dim values As New List(Of Object)
                    For c = left To right - 1
                        Dim value = CellValue(sheet.GetRow(r)?.GetCell(c))
                        values.Add(If(value IsNot Nothing AndAlso SqlType(value) = types(c - left), value, DBNull.Value))
                    Next
                    Exec(insert, values)
                Next
            Next
        End Sub

        Private Shared Function CellValue(cell As ICell) As Object
            If cell Is Nothing Then Return Nothing
            Dim kind = If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
            Select Case kind
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(cell) Then Return cell.DateCellValue
                    Return cell.NumericCellValue
                Case CellType.String
                    Dim text = cell.StringCellValue
                    Return If(text = "", Nothing, text)
                Case CellType.Boolean
                    Return cell.BooleanCellValue.ToString()
                Case Else
                    Return Nothing
            End Select
        End Function

        Private Shared Function SqlType(value As Object) As String
            If TypeOf value Is Double Then Return "DOUBLE"
            If TypeOf value Is DateTime Then Return "DATETIME"
            Return "TEXT"
        End Function

        Friend Function Exec(sql As String, values As IEnumerable(Of Object)) As Integer
            Using cmd = Prepare(sql, values)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ' Turns Jet SQL into SQLite SQL on this connection: positional "?" bound in order (the
        ' names given with them are all "?"), DELETE T.[c] FROM(T) as DELETE FROM T, names that
        ' start with a digit quoted, and names matched case-insensitively with Turkish letters.
        Friend Function Prepare(sql As String, values As IEnumerable(Of Object)) As SqliteCommand
            sql = Regex.Replace(sql, "^\s*DELETE\s+(?!FROM\b)[^(]*?\bFROM\s*\(\s*([^)]+?)\s*\)", "DELETE FROM $1", RegexOptions.IgnoreCase)
            Dim cmd = Sqlite.CreateCommand()
            Dim text As New StringBuilder, n = 0, i = 0
            While i < sql.Length
                Dim ch = sql(i)
                If ch = "'"c Then
                    Dim close = sql.IndexOf("'"c, i + 1)
                    If close < 0 Then close = sql.Length - 1
                    text.Append(sql, i, close - i + 1) : i = close + 1
                ElseIf ch = "["c Then
                    Dim close = sql.IndexOf("]"c, i + 1)
                    text.Append("[" & Known(sql.Substring(i + 1, close - i - 1)) & "]") : i = close + 1
                ElseIf ch = "?"c Then
                    n += 1
                    text.Append("@p" & n) : i += 1
                ElseIf Char.IsLetterOrDigit(ch) OrElse ch = "_"c Then
                    Dim start = i
                    While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c)
                        i += 1
                    End While
                    Dim word = sql.Substring(start, i - start), name = Known(word)
                    If name <> word OrElse (Char.IsDigit(word(0)) AndAlso word.Any(AddressOf Char.IsLetter)) Then
                        text.Append("[" & name & "]")
                    Else
                        text.Append(word)
                    End If
                Else
                    text.Append(ch) : i += 1
                End If
            End While
            cmd.CommandText = text.ToString()
            If values IsNot Nothing Then
                n = 0
                For Each value In values
                    n += 1
                    cmd.Parameters.Add(New SqliteParameter("@p" & n, value))
                Next
            End If
            Return cmd
        End Function

        Private Shared ReadOnly Turkish As New CultureInfo("tr-TR")

        ' SQLite folds ASCII letters itself; a name that differs from a known one only in Turkish
        ' letters (ALICI for Alıcı) is replaced by it. Other names, aliases among them, stay.
        Private Function Known(name As String) As String
            If names.Any(Function(c) String.Equals(c, name, StringComparison.OrdinalIgnoreCase)) Then Return name
            For Each candidate In names
                If candidate.ToUpper(Turkish) = name.ToUpper(Turkish) Then Return candidate
            Next
            Return name
        End Function
    End Class

End Namespace
