' Stands in for the Jet 4.0 engine's SQL: turns the Jet SQL that the program sends into SQLite's, runs
' Jet's DDL forms on SQLite files and adds the Jet functions used in queries (format, val, ucase, left).
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetSql
        ' SQLite has no table without columns: CREATE TABLE X gives X this column, which the first ADD COLUMN drops.
        Private Const NoColumn As String = "Jet_NoColumn"
        Private Shared bFunctions As Boolean

        ' The Data Source of a Jet connection string, as a path that native code can open.
        Friend Shared Function DataSource(ByVal sConn As String) As String
            Dim m As Match = Regex.Match(sConn, "(?:^|;)\s*Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Return m.Groups(1).Value.Trim().Trim("'"c, """"c).Replace("\", "/")
        End Function

        Friend Shared Function OpenFile(ByVal sPath As String) As SqliteConnection
            If Not bFunctions Then
                For Each t As Type In {GetType(JetFormat), GetType(JetVal), GetType(JetUCase), GetType(JetLeft)}
                    SqliteFunction.RegisterFunction(t)
                Next
                bFunctions = True
            End If
            ' The file name is matched without case, as on Windows; Jet does not create a missing database.
            Dim sDir As String = If(sPath = "", "", IO.Path.GetDirectoryName(IO.Path.GetFullPath(sPath)))
            If sDir <> "" AndAlso IO.Directory.Exists(sDir) Then
                For Each f As String In IO.Directory.GetFiles(sDir)
                    If String.Equals(IO.Path.GetFileName(f), IO.Path.GetFileName(sPath), StringComparison.OrdinalIgnoreCase) Then sPath = f
                Next
            End If
            If sPath = "" OrElse Not IO.File.Exists(sPath) Then Throw New OleDbException("Could not find file '" & sPath & "'.", Nothing)
            Dim db As New SqliteConnection("Data Source=" & sPath)
            db.Open()
            Using c As New SqliteCommand("PRAGMA busy_timeout = 10000", db)
                c.ExecuteNonQuery()
            End Using
            Return db
        End Function

        ' Jet SQL to SQLite: "..." strings become '...', a & b becomes text concatenation with Null as '',
        ' val() keeps Jet's number-to-text comparison, left() and format() go to the Jet functions,
        ' and DELETE * FROM loses its *.
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim t As New List(Of String)
            Dim i As Integer = 0
            Do While i < sql.Length
                Dim ch As Char = sql(i)
                Dim j As Integer = i + 1
                If ch = "'"c OrElse ch = """"c Then
                    Dim sb As New StringBuilder("'")
                    Do While j < sql.Length
                        If sql(j) = ch Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = ch Then
                                j += 1
                            Else
                                Exit Do
                            End If
                        End If
                        sb.Append(If(sql(j) = "'"c, "''", sql(j)))
                        j += 1
                    Loop
                    t.Add(sb.Append("'").ToString())
                    j += 1
                Else
                    If ch = "["c Then
                        j = sql.IndexOf("]"c, i) + 1
                        If j = 0 Then j = sql.Length
                    ElseIf Char.IsLetterOrDigit(ch) OrElse ch = "_"c Then
                        Do While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                            j += 1
                        Loop
                    ElseIf Char.IsWhiteSpace(ch) Then
                        Do While j < sql.Length AndAlso Char.IsWhiteSpace(sql(j))
                            j += 1
                        Loop
                    End If
                    t.Add(sql.Substring(i, Math.Min(j, sql.Length) - i))
                End If
                i = j
            Loop
            Dim k As Integer = NextTok(t, -1)
            If k < t.Count AndAlso t(k).ToUpperInvariant() = "DELETE" AndAlso NextTok(t, k) < t.Count AndAlso t(NextTok(t, k)) = "*" Then t(NextTok(t, k)) = ""
            For k = t.Count - 2 To 0 Step -1
                If t(k + 1) = "(" Then
                    Select Case t(k).ToLowerInvariant()
                        Case "left", "format" : t(k) = "jet" & t(k)
                        Case "val"
                            t.InsertRange(Math.Min(CloseParen(t, k + 1) + 1, t.Count), {" AS REAL", ")"})
                            t(k) = "jetval"
                            t.InsertRange(k, {"CAST", "("})
                    End Select
                End If
            Next
            k = t.IndexOf("&")
            Do While k >= 0
                Dim a As Integer = k - 1, b As Integer = NextTok(t, k)
                Do While a > 0 AndAlso t(a).Trim() = ""
                    a -= 1
                Loop
                If t(a) = ")" Then
                    Dim depth As Integer = 0
                    Do
                        If t(a) = ")" Then depth += 1
                        If t(a) = "(" Then depth -= 1
                        If depth = 0 Then Exit Do
                        a -= 1
                    Loop While a > 0
                    If a > 0 AndAlso Regex.IsMatch(t(a - 1), "^\w") Then a -= 1
                End If
                Do While a > 1 AndAlso t(a - 1) = "."
                    a -= 2
                Loop
                If b < t.Count AndAlso t(b) = "(" Then b = CloseParen(t, b)
                Do While b + 2 < t.Count AndAlso t(b + 1) = "."
                    b += 2
                Loop
                If b + 1 < t.Count AndAlso t(b + 1) = "(" Then b = CloseParen(t, b + 1)
                b = Math.Min(b, t.Count - 1)
                Dim sLeft As String = String.Concat(t.GetRange(a, k - a)).Trim()
                Dim sRight As String = String.Concat(t.GetRange(k + 1, b - k)).Trim()
                t(a) = "(ifnull(" & sLeft & ",'') || ifnull(" & sRight & ",''))"
                t.RemoveRange(a + 1, b - a)
                k = t.IndexOf("&")
            Loop
            Return String.Concat(t)
        End Function

        Private Shared Function NextTok(ByVal t As List(Of String), ByVal k As Integer) As Integer
            k += 1
            Do While k < t.Count AndAlso t(k).Trim() = ""
                k += 1
            Loop
            Return k
        End Function

        Private Shared Function CloseParen(ByVal t As List(Of String), ByVal k As Integer) As Integer
            Dim depth As Integer = 0
            Do While k < t.Count
                If t(k) = "(" Then depth += 1
                If t(k) = ")" Then depth -= 1
                If depth = 0 Then Return k
                k += 1
            Loop
            Return k
        End Function

        ' Jet's DDL forms that SQLite lacks; anything else runs as it is.
        Friend Shared Function NonQuery(ByVal c As SqliteCommand, ByVal sql As String) As Integer
            Const Name As String = "(\[[^\]]+\]|\w+)"
            Dim m As Match = Regex.Match(sql, "^\s*CREATE\s+TABLE\s+" & Name & "\s*;?\s*$", RegexOptions.IgnoreCase)
            If m.Success Then
                c.CommandText = "CREATE TABLE " & m.Groups(1).Value & " ([" & NoColumn & "] INTEGER)"
                Return c.ExecuteNonQuery()
            End If
            ' Jet would set or clear the database password; here the statement is accepted and
            ' ignored and returns 0, so the SQLite file stays unprotected.
            If Regex.IsMatch(sql, "^\s*ALTER\s+DATABASE\s+PASSWORD\b", RegexOptions.IgnoreCase) Then Return 0
            m = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+" & Name & "\s+(ADD|ALTER)\s+COLUMN\s+" & Name & "\s+(.+?)\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Return c.ExecuteNonQuery()
            Dim sTable As String = m.Groups(1).Value.Trim("["c, "]"c), sCol As String = m.Groups(3).Value.Trim("["c, "]"c)
            Dim sType As String = m.Groups(4).Value
            Dim cols As List(Of String()) = Columns(c, sTable)
            Dim iCol As Integer = cols.FindIndex(Function(x) String.Equals(x(0), sCol, StringComparison.OrdinalIgnoreCase))
            If m.Groups(2).Value.ToUpperInvariant() = "ALTER" Then
                ' SQLite keeps text of any length, so widening a column changes nothing.
                If iCol < 0 Then Throw New SqliteException("no such column: " & sCol)
                ' Any new type is ignored here, not only a wider text. Jet's ALTER COLUMN would
                ' convert the column to the type given.
                Return 0
            End If
            If iCol >= 0 Then Throw New SqliteException("Field '" & sCol & "' already exists in table '" & sTable & "'.")
            If cols.Exists(Function(x) x(0) = NoColumn) OrElse Regex.IsMatch(sType, "^counter$", RegexOptions.IgnoreCase) Then
                ' Rebuilt, since SQLite cannot add a key column and a table must keep one column.
                Dim sCopy As String = String.Join(",", cols.Where(Function(x) x(0) <> NoColumn).Select(Function(x) "[" & x(0) & "]").ToArray())
                cols.RemoveAll(Function(x) x(0) = NoColumn)
                cols.Add({sCol, ColumnType(sType)})
                Dim sNew As String = "[" & sTable & "_jetnew]"
                c.CommandText = "BEGIN; CREATE TABLE " & sNew & " (" & String.Join(", ", cols.Select(Function(x) "[" & x(0) & "] " & x(1)).ToArray()) & ");" &
                    If(sCopy = "", "", " INSERT INTO " & sNew & " (" & sCopy & ") SELECT " & sCopy & " FROM [" & sTable & "];") &
                    " DROP TABLE [" & sTable & "]; ALTER TABLE " & sNew & " RENAME TO [" & sTable & "]; COMMIT;"
                Try
                    c.ExecuteNonQuery()
                Catch
                    c.CommandText = "ROLLBACK"
                    Try
                        c.ExecuteNonQuery()
                    Catch
                    End Try
                    Throw
                End Try
                Return 0
            End If
            c.CommandText = "ALTER TABLE [" & sTable & "] ADD COLUMN [" & sCol & "] " & ColumnType(sType)
            Return c.ExecuteNonQuery()
        End Function

        ' Name and column definition of each column, in order; a missing table is an error as in Jet.
        Private Shared Function Columns(ByVal c As SqliteCommand, ByVal sTable As String) As List(Of String())
            Dim cols As New List(Of String())
            c.CommandText = "PRAGMA table_info([" & sTable & "])"
            Using r As SqliteDataReader = c.ExecuteReader()
                Do While r.Read()
                    Dim sType As String = r.GetValue(2).ToString()
                    If CLng(r.GetValue(5)) > 0 Then
                        sType = If(Regex.IsMatch(sType, "int", RegexOptions.IgnoreCase), "INTEGER PRIMARY KEY AUTOINCREMENT", sType & " PRIMARY KEY")
                    Else
                        sType = ColumnType(sType) & If(CLng(r.GetValue(3)) <> 0, " NOT NULL", "")
                    End If
                    cols.Add({r.GetValue(1).ToString(), sType})
                Loop
            End Using
            If cols.Count = 0 Then Throw New SqliteException("no such table: " & sTable)
            Return cols
        End Function

        ' Jet column types keep their names; COUNTER is SQLite's autonumber, Memo keeps its text as
        ' LONGTEXT (Jet's other name for it) and text compares without case as in Jet.
        Private Shared Function ColumnType(ByVal sType As String) As String
            If Regex.IsMatch(sType, "^\s*counter\s*$", RegexOptions.IgnoreCase) Then Return "INTEGER PRIMARY KEY AUTOINCREMENT"
            If Regex.IsMatch(sType, "^\s*memo\s*$", RegexOptions.IgnoreCase) Then sType = "LONGTEXT"
            If Regex.IsMatch(sType, "char|text", RegexOptions.IgnoreCase) AndAlso Not Regex.IsMatch(sType, "collate", RegexOptions.IgnoreCase) Then sType &= " COLLATE NOCASE"
            Return sType
        End Function

        ' The DataTable gets the result's columns in order, typed by their declared Jet types.
        Friend Shared Function Fill(ByVal c As SqliteCommand, ByVal dt As DataTable) As Integer
            Dim n As Integer = 0
            Using r As SqliteDataReader = c.ExecuteReader()
                Dim cols(r.FieldCount - 1) As DataColumn
                Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To r.FieldCount - 1
                    Dim sName As String = r.GetName(i), s As String = sName
                    Dim k As Integer = 0
                    Do While Not seen.Add(s)
                        k += 1
                        s = sName & k
                    Loop
                    cols(i) = If(dt.Columns(s), dt.Columns.Add(s, FieldType(r.GetDataTypeName(i))))
                Next
                Do While r.Read()
                    Dim row As DataRow = dt.NewRow()
                    For i As Integer = 0 To cols.Length - 1
                        row(cols(i)) = FieldValue(r, i, cols(i).DataType)
                    Next
                    dt.Rows.Add(row)
                    row.AcceptChanges()
                    n += 1
                Loop
            End Using
            Return n
        End Function

        Private Shared Function FieldType(ByVal sDecl As String) As Type
            Select Case Regex.Match(If(sDecl, ""), "^\s*(\w*)").Groups(1).Value.ToUpperInvariant()
                ' Jet reads BYTE and SHORT columns as Byte and Int16; here they, and every other
                ' integer type listed, come back as Integer.
                Case "INTEGER", "INT", "LONG", "SHORT", "BYTE", "COUNTER", "SMALLINT", "TINYINT"
                    Return GetType(Integer)
                ' Jet reads CURRENCY and DECIMAL columns as Decimal; here they come back as
                ' Double.
                Case "DOUBLE", "SINGLE", "CURRENCY", "REAL", "FLOAT", "NUMERIC", "DECIMAL"
                    Return GetType(Double)
                Case "BIT", "YESNO", "LOGICAL", "BOOLEAN"
                    Return GetType(Boolean)
                Case "DATETIME", "DATE", "TIME"
                    Return GetType(DateTime)
            End Select
            Return GetType(String)
        End Function

        Private Shared Function FieldValue(ByVal r As SqliteDataReader, ByVal i As Integer, ByVal ty As Type) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            If ty Is GetType(DateTime) Then
                ' Dates are kept as text; the reader's own date reading knows only ISO forms.
                Dim d As DateTime
                Try
                    If DateTime.TryParse(r.GetString(i), d) Then Return d
                Catch ex As InvalidCastException
                End Try
                ' Jet keeps dates as date values, so a Jet date column always reads back as a
                ' date. Here the stored text must pass DateTime.TryParse, and text that does not
                ' parse reads as Null.
                Return DBNull.Value
            End If
            Dim v As Object = r.GetValue(i)
            If ty Is GetType(String) Then Return Convert.ToString(v)
            Return Convert.ChangeType(v, ty)
        End Function

        ' Values bound as Jet would turn them into column values.
        Friend Shared Function ParamValue(ByVal v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            ' Jet stores a bound date as a date value. Here it goes in as CStr text in the current
            ' culture's form and is read back only through FieldValue's TryParse.
            If TypeOf v Is DateTime Then Return CStr(v)
            If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then
                Dim d As Double = Convert.ToDouble(v)
                If d = Math.Floor(d) AndAlso Math.Abs(d) < 1.0E+15 Then Return CLng(d)
                Return d
            End If
            Return v
        End Function

        Private Shared Function IsNull(ByVal v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        <SqliteFunction(Name:="jetformat", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Friend Class JetFormat
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                If IsNull(args(0)) Then Return DBNull.Value
                ' As in VBA, text that is a date or a number is formatted as one, other text comes back as it is.
                Dim v As Object = args(0), d As DateTime
                If TypeOf v Is String Then
                    If DateTime.TryParse(CStr(v), d) Then
                        v = d
                    ElseIf IsNumeric(v) Then
                        v = CDbl(v)
                    Else
                        Return v
                    End If
                End If
                Return Format(v, CStr(args(1)))
            End Function
        End Class

        <SqliteFunction(Name:="jetval", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class JetVal
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                If IsNull(args(0)) Then Return DBNull.Value
                Return Val(CStr(args(0)))
            End Function
        End Class

        <SqliteFunction(Name:="ucase", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class JetUCase
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                If IsNull(args(0)) Then Return DBNull.Value
                Return UCase(CStr(args(0)))
            End Function
        End Class

        <SqliteFunction(Name:="jetleft", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Friend Class JetLeft
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                If IsNull(args(0)) Then Return DBNull.Value
                Return Left(CStr(args(0)), CInt(args(1)))
            End Function
        End Class
    End Class

End Namespace
