' Part of the stand-in for System.Data.OleDb (see OleDb.vb): turns the Jet SQL and T-SQL the program
' sends into SQLite, and holds the SQLite side (files, value types, the registered functions that do
' Jet's and SQL Server's work with VB's own Format, CDate and CStr).
Option Strict Off
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace OleDb

    ''' <summary>
    ''' Rewrites Jet SQL and T-SQL into SQLite text in three steps: it tokenizes the text, nests
    ''' parentheses and CASE groups, then rewrites functions, literals, TOP, + chains, catalog views
    ''' and DDL. Some statements it carries out itself and returns Nothing for: CREATE DATABASE,
    ''' DROP DATABASE, sp_rename and most ALTER TABLE forms. SQL Server databases are .db files in
    ''' one folder, and an Excel workbook is loaded sheet by sheet into SQLite tables. Dates are
    ''' stored as ISO text, kept so by per-column triggers that call the registered jetdate
    ''' function. On reading, values are typed back from the declared column type. RegisterFunctions
    ''' must run before any SQL that calls jetplus, jetformat, jetcstr, jetdate or tsconvert.
    ''' </summary>
    Friend Module JetSql

        ' ---------------------------------------------------------------- files

        ''' <summary>The path as this machine spells it (backslashes become slashes off Windows).</summary>
        Friend Function LocalPath(ByVal p As String) As String
            p = p.Trim().Trim(""""c)
            If IO.Path.DirectorySeparatorChar <> "/"c Then Return p
            p = p.Replace("\"c, "/"c)
            ' Jet finds a file whatever the case of its name (as MONO_IOMAP=all does for .NET's own IO)
            Dim parts() As String = p.Split("/"c)
            Dim cur As String = If(p.StartsWith("/"), "/", "")
            For i As Integer = 0 To parts.Length - 1
                If parts(i) = "" Then Continue For
                Dim dir As String = If(cur = "", ".", cur)
                Dim seg As String = parts(i)
                If parts(i) <> "." AndAlso parts(i) <> ".." AndAlso IO.Directory.Exists(dir) Then
                    Dim names As New List(Of String)
                    For Each e As String In IO.Directory.GetFileSystemEntries(dir)
                        names.Add(IO.Path.GetFileName(e))
                    Next
                    If Not names.Contains(seg) Then
                        Dim m As String = names.Find(Function(x) String.Equals(x, parts(i), StringComparison.OrdinalIgnoreCase))
                        If m IsNot Nothing Then seg = m
                    End If
                End If
                cur = If(cur = "", seg, If(cur.EndsWith("/"), cur & seg, cur & "/" & seg))
            Next
            Return cur
        End Function

        ''' <summary>The folder that stands for the SQL Server (REFSCHED_SQLSERVER_DIR).</summary>
        Friend Function ServerFolder() As String
            Dim d As String = Environment.GetEnvironmentVariable("REFSCHED_SQLSERVER_DIR")
            If String.IsNullOrEmpty(d) Then d = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "RefSchedSqlServer")
            IO.Directory.CreateDirectory(d)
            Return d
        End Function

        ''' <summary>The file of a server database; Nothing when it does not exist and bCreate is False
        ''' (master is always made).</summary>
        Friend Function ServerDbFile(ByVal db As String, ByVal bCreate As Boolean) As String
            db = Unbracket(db.Trim())
            For Each f As String In IO.Directory.GetFiles(ServerFolder(), "*.db")
                If String.Equals(IO.Path.GetFileNameWithoutExtension(f), db, StringComparison.OrdinalIgnoreCase) Then Return f
            Next
            Dim nf As String = IO.Path.Combine(ServerFolder(), db & ".db")
            If bCreate OrElse String.Equals(db, "master", StringComparison.OrdinalIgnoreCase) Then
                SqliteConnection.CreateFile(nf)
                Return nf
            End If
            Return Nothing
        End Function

        ''' <summary>sys.databases: master first (dbid 1), then the other database files (dbid 5 on).</summary>
        Private Function DatabasesSql() As String
            ServerDbFile("master", False)
            Dim names As New List(Of String)
            For Each f As String In IO.Directory.GetFiles(ServerFolder(), "*.db")
                Dim n As String = IO.Path.GetFileNameWithoutExtension(f)
                If Not String.Equals(n, "master", StringComparison.OrdinalIgnoreCase) Then names.Add(n)
            Next
            names.Sort(StringComparer.OrdinalIgnoreCase)
            ' Only master and the .db files are listed here; SQL Server also has tempdb, model and
            ' msdb at dbid 2 to 4, and none of them appear in this list.
            Dim sb As New StringBuilder("(SELECT 'master' COLLATE NOCASE AS name, 1 AS dbid, 1 AS database_id")
            For i As Integer = 0 To names.Count - 1
                sb.Append(" UNION ALL SELECT '" & names(i).Replace("'", "''") & "', " & (i + 5) & ", " & (i + 5))
            Next
            Return sb.Append(")").ToString()
        End Function

        ' ---------------------------------------------------------------- values

        ''' <summary>A parameter value as SQLite stores it (dates as ISO text).</summary>
        Friend Function ToSqliteValue(ByVal v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Date Then Return IsoText(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            Return v
        End Function

        Friend Function IsoText(ByVal d As Date) As String
            ' Fractional seconds are dropped here, whereas a SQL Server datetime keeps
            ' milliseconds (to about 1/300 s), so two times less than a second apart compare equal
            ' once stored here.
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The .NET type of a declared column type; Nothing for an expression.</summary>
        Friend Function DeclaredType(ByVal decl As String) As Type
            If String.IsNullOrEmpty(decl) Then Return Nothing
            Dim d As String = decl.ToUpperInvariant()
            If d.Contains("CHAR") OrElse d.Contains("TEXT") OrElse d.Contains("MEMO") OrElse d.Contains("CLOB") Then Return GetType(String)
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return GetType(Date)
            If d.Contains("BOOL") OrElse d.StartsWith("BIT") OrElse d.Contains("YESNO") Then Return GetType(Boolean)
            If d.Contains("CURRENCY") OrElse d.Contains("MONEY") OrElse d.Contains("DECIMAL") OrElse d.Contains("NUMERIC") Then Return GetType(Decimal)
            If d.Contains("DOUB") OrElse d.Contains("FLOA") OrElse d.Contains("REAL") Then Return GetType(Double)
            If d.Contains("BIGINT") Then Return GetType(Long)
            If d.Contains("INT") OrElse d.Contains("COUNTER") OrElse d.Contains("LONG") OrElse d.Contains("AUTOINCREMENT") Then Return GetType(Integer)
            If d.Contains("BLOB") OrElse d.Contains("OLE") OrElse d.Contains("IMAGE") OrElse d.Contains("BINARY") Then Return GetType(Byte())
            Return Nothing
        End Function

        ''' <summary>The declared type of a result column; "" for an expression (Mono.Data.Sqlite then
        ''' names the .NET type of the first value).</summary>
        Friend Function DeclaredName(ByVal decl As String) As String
            If decl Is Nothing OrElse {"Int64", "Int32", "Double", "String", "Byte[]", "DBNull", "Object", "Boolean", "DateTime", "Decimal", "Guid"}.Contains(decl) Then Return ""
            Return decl
        End Function

        Private ReadOnly IsoDate As New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$")

        ''' <summary>A value read from SQLite, typed as the column declares it (Jet's types).</summary>
        Friend Function FromSqlite(ByVal v As Object, ByVal decl As String) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Dim t As Type = DeclaredType(decl)
            If t Is Nothing Then
                If TypeOf v Is Long Then
                    Dim l As Long = CLng(v)
                    If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
                    Return v
                End If
                If TypeOf v Is String AndAlso IsoDate.IsMatch(CStr(v)) Then Return ParseIso(CStr(v))
                Return v
            End If
            If t Is v.GetType() Then Return v
            Try
                If t Is GetType(Date) Then
                    If TypeOf v Is String Then Return ToDate(CStr(v), False)
                    Return Convert.ToDateTime(v, CultureInfo.InvariantCulture)
                End If
                If t Is GetType(Byte()) Then
                    If TypeOf v Is String Then Return Encoding.UTF8.GetBytes(CStr(v))
                    Return v
                End If
                If t Is GetType(Boolean) AndAlso TypeOf v Is String Then Return CBool(v)
                Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return v
            End Try
        End Function

        Private Function ParseIso(ByVal s As String) As Date
            Return Date.ParseExact(s, "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Private ReadOnly JetZero As New Date(1899, 12, 30)
        Private ReadOnly SqlZero As New Date(1900, 1, 1)

        ''' <summary>SQL Server reads a two-digit year with its "two digit year cutoff" 2049 ('03/05/30' is
        ''' 2030); Jet, like the invariant culture, with 2029 (1930).</summary>
        Private ReadOnly SqlCulture As CultureInfo = SqlServerCulture()

        Private Function SqlServerCulture() As CultureInfo
            Dim c As CultureInfo = CType(CultureInfo.InvariantCulture.Clone(), CultureInfo)
            c.DateTimeFormat.Calendar.TwoDigitYearMax = 2049
            Return c
        End Function

        ''' <summary>Text to a date as Jet's CDate / SQL Server's Convert(Datetime) read it: ISO text,
        ''' month-first dates (#MM/dd/yy#), times alone ('07:00 PM') on the zero day.</summary>
        Friend Function ToDate(ByVal s As String, ByVal bSqlServer As Boolean) As Date
            s = s.Trim()
            If IsoDate.IsMatch(s) Then Return ParseIso(s)
            Dim d As Date
            Dim st As DateTimeStyles = DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault
            If Not Date.TryParse(s, If(bSqlServer, SqlCulture, CultureInfo.InvariantCulture), st, d) AndAlso Not Date.TryParse(s, CultureInfo.CurrentCulture, st, d) Then
                d = CDate(s)
            End If
            If d.Date = Date.MinValue Then d = If(bSqlServer, SqlZero, JetZero).Add(d.TimeOfDay)
            Return d
        End Function

        ''' <summary>A function argument (ISO text, a Jet date number, date text) as a date.</summary>
        Private Function ArgDate(ByVal v As Object, ByVal bSqlServer As Boolean) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Date Then Return v
            ' A number is read as an OLE Automation date (day 0 is 30 Dec 1899) even for SQL
            ' Server, which counts from 1 Jan 1900. So Convert(datetime, 1) gives 31 Dec 1899 here
            ' but 2 Jan 1900 in SQL Server.
            If TypeOf v Is Long OrElse TypeOf v Is Double Then Return Date.FromOADate(CDbl(v))
            Return ToDate(CStr(v), bSqlServer)
        End Function

        ' ---------------------------------------------------------------- registered functions

        Private mRegistered As Boolean

        Friend Sub RegisterFunctions()
            SyncLock GetType(JetSql)
                If mRegistered Then Return
                mRegistered = True
                For Each t As Type In {GetType(FnPlus), GetType(FnFormat), GetType(FnCStr), GetType(FnConvert), GetType(FnDate)}
                    SqliteFunction.RegisterFunction(t)
                Next
            End SyncLock
        End Sub

        ''' <summary>Jet's and T-SQL's +: numbers add, text joins, Null stays Null.</summary>
        <SqliteFunction(Name:="jetplus", Arguments:=-1, FuncType:=FunctionType.Scalar)>
        Friend Class FnPlus
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim acc As Object = args(0)
                For i As Integer = 1 To args.Length - 1
                    Dim b As Object = args(i)
                    If acc Is Nothing OrElse TypeOf acc Is DBNull OrElse b Is Nothing OrElse TypeOf b Is DBNull Then Return DBNull.Value
                    Dim x, y As Double
                    If IsNum(acc) AndAlso IsNum(b) Then
                        If TypeOf acc Is Long AndAlso TypeOf b Is Long Then acc = CLng(acc) + CLng(b) Else acc = CDbl(acc) + CDbl(b)
                    ElseIf (IsNum(acc) OrElse IsNum(b)) AndAlso Double.TryParse(Txt(acc), NumberStyles.Float, CultureInfo.InvariantCulture, x) AndAlso Double.TryParse(Txt(b), NumberStyles.Float, CultureInfo.InvariantCulture, y) Then
                        acc = x + y
                    Else
                        ' A number and text that does not parse as a number are joined here, so
                        ' 'a' + 1 gives 'a1'. SQL Server raises a conversion error for this and
                        ' Jet a type mismatch.
                        acc = Txt(acc) & Txt(b)
                    End If
                Next
                Return acc
            End Function
            Private Shared Function IsNum(ByVal v As Object) As Boolean
                Return TypeOf v Is Long OrElse TypeOf v Is Double
            End Function
            Private Shared Function Txt(ByVal v As Object) As String
                Return Convert.ToString(v, CultureInfo.InvariantCulture)
            End Function
        End Class

        ''' <summary>Jet's Format/Format$ and SQL Server's FORMAT: dates with a VB6 pattern, numbers
        ''' with 'Currency', 'Standard', 'C', 'N2' or a pattern like '####.00'.</summary>
        <SqliteFunction(Name:="jetformat", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Friend Class FnFormat
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim v As Object = args(0)
                Dim f As String = If(TypeOf args(1) Is DBNull, "", CStr(args(1)))
                If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
                Select Case f.ToLowerInvariant()
                    Case "currency", "c"
                        Return Microsoft.VisualBasic.Strings.Format(NumArg(v), "C")
                    Case "standard", "n2"
                        Return Microsoft.VisualBasic.Strings.Format(NumArg(v), "N2")
                End Select
                If TypeOf v Is String AndAlso IsoDate.IsMatch(CStr(v)) Then
                    ' lower-case am/pm shows the designator in lower case, as VB6 and Jet do
                    Dim d As Date = ParseIso(CStr(v))
                    Return d.ToString(Vb6DateFormat(f), CultureInfo.CurrentCulture).Replace(ChrW(1), d.ToString("tt", CultureInfo.CurrentCulture).ToLower())
                End If
                If TypeOf v Is String Then
                    Dim x As Double
                    If Not Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, x) Then Return v
                    v = x
                End If
                Return Microsoft.VisualBasic.Strings.Format(v, f)
            End Function
            Private Shared Function NumArg(ByVal v As Object) As Double
                If TypeOf v Is String Then Return Double.Parse(CStr(v), CultureInfo.InvariantCulture)
                Return CDbl(v)
            End Function
        End Class

        ''' <summary>A VB6/Jet date pattern (m = month, n = minute, am/pm) as a .NET pattern.</summary>
        Friend Function Vb6DateFormat(ByVal f As String) As String
            Dim sb As New StringBuilder()
            Dim i As Integer = 0
            Dim lastWasHour As Boolean = False
            While i < f.Length
                Dim c As Char = Char.ToLowerInvariant(f(i))
                Dim n As Integer = 1
                While i + n < f.Length AndAlso Char.ToLowerInvariant(f(i + n)) = c AndAlso "ymdhns".IndexOf(c) >= 0
                    n += 1
                End While
                If f.Substring(i).StartsWith("am/pm", StringComparison.OrdinalIgnoreCase) Then
                    sb.Append(If(f.Substring(i, 5) = "am/pm", ChrW(1), "tt"))
                    i += 5
                    Continue While
                ElseIf f.Substring(i).StartsWith("a/p", StringComparison.OrdinalIgnoreCase) Then
                    sb.Append("t")
                    i += 3
                    Continue While
                End If
                Select Case c
                    Case "y"c : sb.Append(If(n >= 3, "yyyy", "yy"))
                    Case "d"c : sb.Append(New String("d"c, Math.Min(n, 4)))
                    Case "m"c
                        ' After an hour (or before seconds) m is the minute, else the month.
                        Dim rest As String = f.Substring(i + n).TrimStart(":"c, " "c)
                        If n <= 2 AndAlso (lastWasHour OrElse rest.StartsWith("s", StringComparison.OrdinalIgnoreCase)) Then
                            sb.Append(New String("m"c, n))
                        Else
                            sb.Append(New String("M"c, Math.Min(n, 4)))
                        End If
                    Case "n"c : sb.Append(New String("m"c, Math.Min(n, 2)))
                    Case "h"c : sb.Append(New String(If(f.IndexOf("am/pm", StringComparison.OrdinalIgnoreCase) >= 0 OrElse f.IndexOf("a/p", StringComparison.OrdinalIgnoreCase) >= 0, "h"c, "H"c), Math.Min(n, 2)))
                    Case "s"c : sb.Append(New String("s"c, Math.Min(n, 2)))
                    Case Else : sb.Append("\" & f(i))
                End Select
                If c = "h"c Then
                    lastWasHour = True
                ElseIf "ymds".IndexOf(c) >= 0 Then
                    lastWasHour = False
                End If
                i += n
            End While
            Return sb.ToString()
        End Function

        <SqliteFunction(Name:="jetcstr", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class FnCStr
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim v As Object = args(0)
                If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
                If TypeOf v Is String AndAlso IsoDate.IsMatch(CStr(v)) Then Return CStr(ParseIso(CStr(v)))
                Return CStr(v)
            End Function
        End Class

        ''' <summary>Jet's CDate, and the value written into a DATETIME column (by the triggers that
        ''' SyncDateTriggers makes): a date as ISO text.</summary>
        <SqliteFunction(Name:="jetdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class FnDate
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Try
                    Dim d As Object = ArgDate(args(0), False)
                    If TypeOf d Is DBNull Then Return d
                    Return IsoText(CDate(d))
                Catch ex As Exception
                    Return New Exception("Data type mismatch in criteria expression.")
                End Try
            End Function
        End Class

        ''' <summary>T-SQL Convert(type, x [, style]).</summary>
        <SqliteFunction(Name:="tsconvert", Arguments:=-1, FuncType:=FunctionType.Scalar)>
        Friend Class FnConvert
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim typ As String = CStr(args(0)).ToLowerInvariant()
                Dim v As Object = args(1)
                If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
                Try
                    If typ.Contains("date") OrElse typ.Contains("time") Then Return IsoText(CDate(ArgDate(v, True)))
                    ' The length in the type, as in varchar(5), is not applied, nor is SQL
                    ' Server's default length of 30 for a bare varchar; SQL Server cuts longer
                    ' text to that length, here the text is returned whole.
                    If typ.Contains("char") OrElse typ.Contains("text") Then
                        Dim style As Integer = If(args.Length > 2 AndAlso Not TypeOf args(2) Is DBNull, CInt(args(2)), -1)
                        If TypeOf v Is String AndAlso IsoDate.IsMatch(CStr(v)) Then
                            Dim d As Date = ParseIso(CStr(v))
                            Dim pat As String
                            Select Case style
                                Case 1 : pat = "MM/dd/yy"
                                Case 101 : pat = "MM/dd/yyyy"
                                Case 11 : pat = "yy/MM/dd"
                                Case 111 : pat = "yyyy/MM/dd"
                                Case 3 : pat = "dd/MM/yy"
                                Case 103 : pat = "dd/MM/yyyy"
                                Case 108 : pat = "HH:mm:ss"
                                ' Any style not listed, such as 120 or 112, falls back to this
                                ' default pattern here. The default also writes day and hour
                                ' without SQL Server's space padding: 5 Mar 2021 9:07 gives "Mar 5
                                ' 2021 9:07AM", where SQL Server pads the day and the hour to two
                                ' characters.
                                Case Else : pat = "MMM d yyyy h:mmtt"
                            End Select
                            Return d.ToString(pat, CultureInfo.InvariantCulture)
                        End If
                        Return Convert.ToString(v, CultureInfo.InvariantCulture)
                    End If
                    If typ.Contains("decimal") OrElse typ.Contains("numeric") OrElse typ.Contains("money") Then
                        Dim sc As Match = Regex.Match(typ, ",\s*(\d+)")
                        ' The result is a Double rather than a decimal, and the precision in the
                        ' type is never checked. SQL Server raises an arithmetic overflow error
                        ' when the value has more integer digits than the precision allows.
                        Return Math.Round(Convert.ToDouble(v, CultureInfo.InvariantCulture), If(sc.Success, CInt(sc.Groups(1).Value), 0), MidpointRounding.AwayFromZero)
                    End If
                    ' Convert.ToInt64 rounds the double to the nearest integer (ties to even), so
                    ' Convert(int, 2.7) gives 3 here but 2 in SQL Server, which truncates. Text
                    ' such as '2.7' also converts here, where SQL Server raises a conversion
                    ' error.
                    If typ.Contains("int") Then Return Convert.ToInt64(Convert.ToDouble(v, CultureInfo.InvariantCulture))
                    If typ.Contains("float") OrElse typ.Contains("real") Then Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
                    Return v
                Catch ex As Exception
                    Return New Exception("Conversion failed when converting to " & typ & ".")
                End Try
            End Function
        End Class

        ' ---------------------------------------------------------------- DATETIME columns

        ''' <summary>Every DATETIME column gets triggers that store what is written as ISO text
        ''' (Jet and SQL Server turn date text and numbers into dates on the way in).</summary>
        Friend Sub SyncDateTriggers(ByVal cnn As SqliteConnection)
            Dim have As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim tables As New List(Of String)
            Using c As New SqliteCommand("SELECT type, name FROM sqlite_master WHERE type IN ('table','trigger')", cnn)
                Using r = c.ExecuteReader()
                    While r.Read()
                        If CStr(r(0)) = "trigger" Then have.Add(CStr(r(1))) Else If Not CStr(r(1)).StartsWith("sqlite_") Then tables.Add(CStr(r(1)))
                    End While
                End Using
            End Using
            Dim want As New List(Of String())
            For Each t As String In tables
                For Each col As String() In TableColumns(cnn, t)
                    If DeclaredType(col(1)) Is GetType(Date) Then want.Add({t, col(0), "jetdt_" & t & "_" & col(0)})
                Next
            Next
            ' triggers left under old names by a renamed table or column go
            For Each n As String In have
                If n.StartsWith("jetdt_") AndAlso Not want.Exists(Function(w) String.Equals(n, w(2) & "_i", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(n, w(2) & "_u", StringComparison.OrdinalIgnoreCase)) Then Exec(cnn, "DROP TRIGGER " & Q(n))
            Next
            For Each w As String() In want
                Dim t As String = w(0), col As String = w(1), n As String = w(2)
                If have.Contains(n & "_i") Then Continue For
                Dim body As String = " WHEN NEW." & Q(col) & " IS NOT NULL BEGIN UPDATE " & Q(t) & " SET " & Q(col) & " = jetdate(NEW." & Q(col) & ") WHERE rowid = NEW.rowid; END"
                Exec(cnn, "CREATE TRIGGER " & Q(n & "_i") & " AFTER INSERT ON " & Q(t) & body)
                Exec(cnn, "CREATE TRIGGER " & Q(n & "_u") & " AFTER UPDATE OF " & Q(col) & " ON " & Q(t) & body)
            Next
        End Sub

        ''' <summary>(name, declared type) of each column of a table.</summary>
        Private Function TableColumns(ByVal cnn As SqliteConnection, ByVal table As String) As List(Of String())
            Dim l As New List(Of String())
            Using c As New SqliteCommand("PRAGMA table_info(" & Q(table) & ")", cnn)
                Using r = c.ExecuteReader()
                    While r.Read()
                        l.Add({CStr(r("name")), If(TypeOf r("type") Is DBNull, "", CStr(r("type")))})
                    End While
                End Using
            End Using
            Return l
        End Function

        Private Sub Exec(ByVal cnn As SqliteConnection, ByVal sql As String)
            Using c As New SqliteCommand(sql, cnn)
                c.ExecuteNonQuery()
            End Using
        End Sub

        Private Function Q(ByVal name As String) As String
            Return "[" & name & "]"
        End Function

        Private Function Unbracket(ByVal s As String) As String
            If s.StartsWith("[") AndAlso s.EndsWith("]") Then Return s.Substring(1, s.Length - 2).Replace("]]", "]")
            If s.StartsWith("`") AndAlso s.EndsWith("`") Then Return s.Substring(1, s.Length - 2)
            If s.StartsWith("""") AndAlso s.EndsWith("""") AndAlso s.Length > 1 Then Return s.Substring(1, s.Length - 2)
            Return s
        End Function

        ' ---------------------------------------------------------------- tokens

        Private Enum TK
            Word    ' name or keyword, [bracketed] names too
            Str     ' 'text'
            Num
            Dt      ' #date#
            Param   ' ? or @name
            Op
            Raw     ' already SQLite text
        End Enum

        Private Class Tok
            Public Kind As TK
            Public Text As String
            Public Pre As String = " "
            Public Kids As List(Of Tok)    ' a group: ( … ) or CASE … END; Text is the opener
            Public Close As Tok
            Public Sub New(ByVal k As TK, ByVal t As String, Optional ByVal pre As String = " ")
                Kind = k : Text = t : Me.Pre = pre
            End Sub
            Public Function IsWord(ByVal ParamArray w() As String) As Boolean
                If Kind <> TK.Word OrElse Kids IsNot Nothing Then Return False
                For Each x As String In w
                    If String.Equals(Text, x, StringComparison.OrdinalIgnoreCase) Then Return True
                Next
                Return False
            End Function
            Public Function IsOp(ByVal o As String) As Boolean
                Return Kind = TK.Op AndAlso Kids Is Nothing AndAlso Text = o
            End Function
            Public ReadOnly Property IsParen As Boolean
                Get
                    Return Kids IsNot Nothing AndAlso Text = "("
                End Get
            End Property
            Public ReadOnly Property Name As String
                Get
                    Return Unbracket(Text)
                End Get
            End Property
        End Class

        Private Function Tokenize(ByVal sql As String, ByVal bTSql As Boolean) As List(Of Tok)
            Dim l As New List(Of Tok)
            Dim i As Integer = 0
            While i < sql.Length
                Dim ws As Integer = i
                While i < sql.Length AndAlso Char.IsWhiteSpace(sql(i))
                    i += 1
                End While
                If i >= sql.Length Then Exit While
                Dim pre As String = sql.Substring(ws, i - ws)
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                Dim k As TK = TK.Op
                If c = "'"c OrElse (c = """"c AndAlso Not bTSql) Then
                    While j < sql.Length
                        If sql(j) = c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = c Then j += 1 Else Exit While
                        End If
                        j += 1
                    End While
                    j = Math.Min(j + 1, sql.Length)
                    k = TK.Str
                ElseIf (c = "N"c OrElse c = "n"c) AndAlso j < sql.Length AndAlso sql(j) = "'"c AndAlso bTSql Then
                    ' N'…' is a plain string here
                    i += 1
                    Continue While
                ElseIf c = "["c Then
                    While j < sql.Length AndAlso sql(j) <> "]"c
                        j += 1
                    End While
                    j = Math.Min(j + 1, sql.Length)
                    k = TK.Word
                ElseIf c = """"c OrElse c = "`"c Then
                    While j < sql.Length AndAlso sql(j) <> c
                        j += 1
                    End While
                    j = Math.Min(j + 1, sql.Length)
                    k = TK.Word
                ElseIf c = "#"c AndAlso Not bTSql Then
                    While j < sql.Length AndAlso sql(j) <> "#"c
                        j += 1
                    End While
                    j = Math.Min(j + 1, sql.Length)
                    k = TK.Dt
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse (c = "@"c AndAlso j < sql.Length AndAlso sql(j) = "@"c) Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "$"c OrElse sql(j) = "@"c)
                        j += 1
                    End While
                    k = TK.Word
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < sql.Length AndAlso Char.IsDigit(sql(j))) Then
                    While j < sql.Length AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c)
                        j += 1
                    End While
                    If j < sql.Length AndAlso (sql(j) = "e"c OrElse sql(j) = "E"c) Then
                        j += 1
                        If j < sql.Length AndAlso (sql(j) = "+"c OrElse sql(j) = "-"c) Then j += 1
                        While j < sql.Length AndAlso Char.IsDigit(sql(j))
                            j += 1
                        End While
                    End If
                    k = TK.Num
                ElseIf c = "?"c Then
                    k = TK.Param
                ElseIf c = "@"c Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    k = TK.Param
                ElseIf j < sql.Length AndAlso {"<>", "<=", ">=", "!=", "||"}.Contains(sql.Substring(i, 2)) Then
                    j += 1
                End If
                l.Add(New Tok(k, sql.Substring(i, j - i), pre))
                i = j
            End While
            Return l
        End Function

        ''' <summary>Nests ( … ) and CASE … END into groups.</summary>
        Private Function Nest(ByVal flat As List(Of Tok)) As List(Of Tok)
            Dim root As New List(Of Tok)
            Dim stack As New Stack(Of Tok)
            Dim cur As List(Of Tok) = root
            For Each t As Tok In flat
                If t.IsOp("(") OrElse t.IsWord("CASE") Then
                    t.Kids = New List(Of Tok)
                    cur.Add(t)
                    stack.Push(t)
                    cur = t.Kids
                ElseIf stack.Count > 0 AndAlso ((t.IsOp(")") AndAlso stack.Peek().IsParen) OrElse (t.IsWord("END") AndAlso Not stack.Peek().IsParen)) Then
                    stack.Pop().Close = t
                    cur = If(stack.Count > 0, stack.Peek().Kids, root)
                Else
                    cur.Add(t)
                End If
            Next
            Return root
        End Function

        Private Sub Emit(ByVal l As List(Of Tok), ByVal sb As StringBuilder)
            For Each t As Tok In l
                sb.Append(t.Pre).Append(t.Text)
                If t.Kids IsNot Nothing Then
                    Emit(t.Kids, sb)
                    If t.Close IsNot Nothing Then
                        sb.Append(t.Close.Pre).Append(t.Close.Text)
                    Else
                        sb.Append(If(t.IsParen, ")", " END"))
                    End If
                End If
            Next
        End Sub

        Private Function Text(ByVal l As List(Of Tok)) As String
            Dim sb As New StringBuilder()
            Emit(l, sb)
            Return sb.ToString().Trim()
        End Function

        Private Function Paren(ByVal kids As List(Of Tok)) As Tok
            Return New Tok(TK.Op, "(", "") With {.Kids = kids, .Close = New Tok(TK.Op, ")", "")}
        End Function

        Private Function Spaced(ByVal l As List(Of Tok)) As List(Of Tok)
            If l.Count > 0 AndAlso l(0).Pre = "" Then l(0).Pre = " "
            Return l
        End Function

        ''' <summary>The items of a list split at its top-level commas.</summary>
        Private Function SplitCommas(ByVal l As List(Of Tok)) As List(Of List(Of Tok))
            Dim r As New List(Of List(Of Tok))
            Dim cur As New List(Of Tok)
            For Each t As Tok In l
                If t.IsOp(",") Then
                    r.Add(cur)
                    cur = New List(Of Tok)
                Else
                    cur.Add(t)
                End If
            Next
            r.Add(cur)
            Return r
        End Function

        Private Function JoinCommas(ByVal parts As List(Of List(Of Tok))) As List(Of Tok)
            Dim r As New List(Of Tok)
            For i As Integer = 0 To parts.Count - 1
                If i > 0 Then r.Add(New Tok(TK.Op, ",", ""))
                r.AddRange(parts(i))
            Next
            Return r
        End Function

        ' ---------------------------------------------------------------- expressions

        Private ReadOnly Boundary As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "LEFT", "RIGHT", "INNER", "OUTER",
            "CROSS", "FULL", "GROUP", "ORDER", "BY", "HAVING", "UNION", "ALL", "SET", "VALUES", "WHEN", "THEN",
            "ELSE", "END", "IS", "IN", "LIKE", "BETWEEN", "DISTINCT", "INTO", "ASC", "DESC", "LIMIT", "TOP",
            "UPDATE", "INSERT", "DELETE", "EXISTS", "COLLATE", "ESCAPE"}

        Private Function IsBoundary(ByVal t As Tok) As Boolean
            If t.Kids IsNot Nothing Then Return False
            If t.Kind = TK.Word Then Return Not t.Text.StartsWith("[") AndAlso Boundary.Contains(t.Text)
            If t.Kind = TK.Op Then Return {",", ";", "=", "<", ">", "<=", ">=", "<>", "!="}.Contains(t.Text)
            Return False
        End Function

        ''' <summary>Rewrites one list (and, first, its groups): functions, TOP, + chains, literals.</summary>
        Private Sub RewriteList(ByVal l As List(Of Tok), ByVal cnn As OleDbConnection)
            For Each t As Tok In l
                If t.Kids IsNot Nothing Then RewriteList(t.Kids, cnn)
            Next
            Dim i As Integer = 0
            While i < l.Count
                Dim t As Tok = l(i)
                If t.Kind = TK.Dt Then
                    Dim d As Date = ToDate(t.Text.Trim("#"c), False)
                    l(i) = New Tok(TK.Str, "'" & IsoText(d) & "'", t.Pre)
                ElseIf t.Kind = TK.Str AndAlso cnn.IsTSql Then
                    ' SQL Server reads date text compared with or written into a datetime
                    Dim s As String = t.Text.Substring(1, t.Text.Length - 2)
                    If Regex.IsMatch(s, "^\d{1,2}/\d{1,2}/\d{2,4}( +\d{1,2}:\d\d(:\d\d)? *([AaPp][Mm])?)?$") Then l(i) = New Tok(TK.Str, "'" & IsoText(ToDate(s, True)) & "'", t.Pre)
                ElseIf t.Kind = TK.Str AndAlso t.Text.StartsWith("""") Then
                    l(i) = New Tok(TK.Str, "'" & t.Text.Substring(1, t.Text.Length - 2).Replace("""""", """").Replace("'", "''") & "'", t.Pre)
                ElseIf t.IsWord("True") Then
                    l(i) = New Tok(TK.Num, "-1", t.Pre)
                ElseIf t.IsWord("False") Then
                    l(i) = New Tok(TK.Num, "0", t.Pre)
                ElseIf t.Kind = TK.Word AndAlso t.Kids Is Nothing AndAlso i + 1 < l.Count AndAlso l(i + 1).IsParen Then
                    Dim args As List(Of List(Of Tok)) = SplitCommas(l(i + 1).Kids)
                    Select Case t.Name.ToLowerInvariant()
                        Case "isnull"
                            If args.Count = 1 Then
                                Dim k As New List(Of Tok)(args(0))
                                k.Add(New Tok(TK.Word, "IS"))
                                k.Add(New Tok(TK.Word, "NULL"))
                                Dim p As Tok = Paren(k)
                                p.Pre = t.Pre
                                l.RemoveAt(i + 1)
                                l(i) = p
                            Else
                                t.Text = "ifnull"
                            End If
                        Case "switch"
                            Dim k As New List(Of Tok)
                            For a As Integer = 0 To args.Count - 2 Step 2
                                k.Add(New Tok(TK.Word, "WHEN"))
                                k.AddRange(Spaced(args(a)))
                                k.Add(New Tok(TK.Word, "THEN"))
                                k.AddRange(Spaced(args(a + 1)))
                            Next
                            Dim cs As New Tok(TK.Word, "CASE", t.Pre) With {.Kids = k, .Close = New Tok(TK.Word, "END")}
                            l.RemoveAt(i + 1)
                            l(i) = cs
                        Case "format$", "format" : t.Text = "jetformat"
                        Case "cstr" : t.Text = "jetcstr"
                        Case "cdate" : t.Text = "jetdate"
                        Case "lcase" : t.Text = "lower"
                        Case "ucase" : t.Text = "upper"
                        Case "len" : t.Text = "length"
                        Case "convert"
                            t.Text = "tsconvert"
                            args(0) = New List(Of Tok) From {New Tok(TK.Str, "'" & Text(args(0)).Replace("'", "''") & "'")}
                            l(i + 1).Kids = JoinCommas(args)
                    End Select
                End If
                i += 1
            End While
            ' SELECT [DISTINCT] TOP n … -> … LIMIT n
            For i = 0 To l.Count - 3
                If l(i).IsWord("SELECT") Then
                    Dim j As Integer = i + 1
                    If l(j).IsWord("DISTINCT", "ALL") Then j += 1
                    ' Jet's TOP n also returns every row tied with the nth under ORDER BY; LIMIT n
                    ' stops at exactly n rows, so tied rows beyond n are lost here.
                    If j + 1 < l.Count AndAlso l(j).IsWord("TOP") AndAlso l(j + 1).Kind = TK.Num Then
                        Dim n As String = l(j + 1).Text
                        l.RemoveRange(j, 2)
                        Dim e As Integer = l.Count
                        For u As Integer = j To l.Count - 1
                            If l(u).IsWord("UNION") Then e = u : Exit For
                        Next
                        l.Insert(e, New Tok(TK.Word, "LIMIT"))
                        l.Insert(e + 1, New Tok(TK.Num, n))
                    End If
                End If
            Next
            ' a + b + c -> jetplus(a, b, c)
            i = 0
            While i < l.Count
                If IsBoundary(l(i)) Then i += 1 : Continue While
                Dim e As Integer = i
                While e < l.Count AndAlso Not IsBoundary(l(e))
                    e += 1
                End While
                Dim seg As List(Of Tok) = l.GetRange(i, e - i)
                Dim ops As New List(Of List(Of Tok))
                Dim cur As New List(Of Tok)
                For Each t As Tok In seg
                    If t.IsOp("+") Then ops.Add(cur) : cur = New List(Of Tok) Else cur.Add(t)
                Next
                ops.Add(cur)
                If ops.Count > 1 AndAlso ops.TrueForAll(Function(o) o.Count > 0) Then
                    Dim pre As String = seg(0).Pre
                    ops(0)(0).Pre = ""
                    l.RemoveRange(i, e - i)
                    l.Insert(i, New Tok(TK.Word, "jetplus", pre))
                    l.Insert(i + 1, Paren(JoinCommas(ops)))
                    e = i + 2
                End If
                i = e
            End While
        End Sub

        ''' <summary>Catalog names of SQL Server, answered from sqlite_master and the server folder.</summary>
        Private Sub Catalogs(ByVal flat As List(Of Tok), ByVal cnn As OleDbConnection)
            Dim i As Integer = 0
            Dim tbl As String = " FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' AND name NOT LIKE 'jetdt%')"
            While i < flat.Count
                Dim n As Integer = 0
                Dim name As String = ""
                For Each pat As String In {"master.sys.databases", "master.dbo.sysdatabases", "sys.databases", "sys.sysdatabases", "sys.tables", "sys.objects", "dbo.sysobjects", "sysobjects", "information_schema.tables"}
                    Dim parts() As String = pat.Split("."c)
                    If i + parts.Length * 2 - 1 > flat.Count Then Continue For
                    Dim ok As Boolean = True
                    For p As Integer = 0 To parts.Length - 1
                        If Not flat(i + p * 2).IsWord(parts(p)) OrElse (p < parts.Length - 1 AndAlso Not flat(i + p * 2 + 1).IsOp(".")) Then ok = False : Exit For
                    Next
                    If ok Then n = parts.Length * 2 - 1 : name = pat : Exit For
                Next
                If n > 0 Then
                    Dim s As String
                    If name.EndsWith("databases") Then
                        s = DatabasesSql()
                    ElseIf name.EndsWith("tables") AndAlso name.StartsWith("sys") Then
                        s = "(SELECT name COLLATE NOCASE AS name, 'U' COLLATE NOCASE AS type, 'USER_TABLE' AS type_desc" & tbl.Replace("'table','view'", "'table'")
                    ElseIf name.StartsWith("information") Then
                        s = "(SELECT '" & cnn.Database.Replace("'", "''") & "' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name COLLATE NOCASE AS TABLE_NAME, CASE type WHEN 'table' THEN 'BASE TABLE' ELSE 'VIEW' END COLLATE NOCASE AS TABLE_TYPE" & tbl
                    Else
                        ' Only tables and views are listed (type 'U' or 'V'); SQL Server's
                        ' sysobjects and sys.objects also hold procedures, constraints, system
                        ' tables and other objects.
                        s = "(SELECT name COLLATE NOCASE AS name, CASE type WHEN 'table' THEN 'U' ELSE 'V' END COLLATE NOCASE AS xtype, CASE type WHEN 'table' THEN 'U' ELSE 'V' END COLLATE NOCASE AS type" & tbl
                    End If
                    Dim pre As String = flat(i).Pre
                    flat.RemoveRange(i, n)
                    flat.Insert(i, New Tok(TK.Raw, s & " AS " & Q(name.Substring(name.LastIndexOf("."c) + 1)), pre))
                End If
                i += 1
            End While
        End Sub

        ' ---------------------------------------------------------------- DDL

        Private ReadOnly ConstraintWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "NOT", "NULL", "DEFAULT", "PRIMARY", "IDENTITY", "UNIQUE", "REFERENCES", "CONSTRAINT", "COLLATE", "CHECK", "CLUSTERED", "NONCLUSTERED"}

        ''' <summary>One Jet / T-SQL column definition as SQLite's (types mapped, text NOCASE).</summary>
        Private Function ColumnDef(ByVal d As List(Of Tok)) As String
            If d.Count = 0 Then Return ""
            If d(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then
                Dim k As List(Of Tok) = d.FindAll(Function(x) Not x.IsWord("CLUSTERED", "NONCLUSTERED"))
                Return Text(k)
            End If
            Dim name As String = Q(d(0).Name)
            Dim i As Integer = 1
            Dim typ As String = ""
            Dim args As String = ""
            While i < d.Count AndAlso Not (d(i).Kind = TK.Word AndAlso ConstraintWords.Contains(d(i).Name) AndAlso Not d(i).Text.StartsWith("["))
                If d(i).IsParen Then
                    args = Text(d(i).Kids)
                Else
                    typ &= If(typ = "", "", " ") & d(i).Name
                End If
                i += 1
            End While
            Dim rest As New List(Of Tok)
            Dim auto As Boolean = False
            While i < d.Count
                If d(i).IsWord("IDENTITY") Then
                    auto = True
                    ' The seed and increment of IDENTITY(seed, increment) are skipped, and
                    ' SQLite's rowid key numbers from 1 by 1. So IDENTITY(100, 10) starts at 1
                    ' here, unlike SQL Server, where it starts at 100.
                    If i + 1 < d.Count AndAlso d(i + 1).IsParen Then i += 1
                ElseIf Not d(i).IsWord("CLUSTERED", "NONCLUSTERED") Then
                    rest.Add(d(i))
                End If
                i += 1
            End While
            Dim u As String = typ.ToUpperInvariant()
            ' Jet's COUNTER(seed, increment) loses its arguments the same way: args is read, but
            ' this path does not use it.
            If u = "AUTOINCREMENT" OrElse u = "COUNTER" Then auto = True
            If auto Then
                ' Jet's AutoNumber / SQL Server's IDENTITY: SQLite's own rowid key
                rest.RemoveAll(Function(x) x.IsWord("PRIMARY", "KEY", "NOT", "NULL"))
                Return name & " INTEGER PRIMARY KEY AUTOINCREMENT " & Text(rest)
            End If
            Dim decl As String
            Dim isText As Boolean = False
            Select Case u
                Case "TEXT", "VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "CHARACTER", "STRING", "NTEXT", "LONGTEXT", "VARCHAR2", "NVARCHAR2"
                    decl = If(u = "NTEXT" OrElse u = "LONGTEXT", "TEXT", u) & If(args <> "" AndAlso IsNumeric(args), "(" & args & ")", "")
                    isText = True
                Case "MEMO", "NOTE", "CLOB"
                    decl = "TEXT" : isText = True
                Case "OLEOBJECT", "IMAGE", "VARBINARY", "BINARY", "LONGBINARY", "BLOB", "GENERAL"
                    decl = "BLOB"
                Case "DATETIME", "DATE", "TIME", "SMALLDATETIME", "DATETIME2", "TIMESTAMP"
                    decl = "DATETIME"
                Case "YESNO", "BIT", "BOOLEAN", "LOGICAL", "LOGICAL1"
                    decl = "BOOLEAN"
                Case "CURRENCY", "MONEY", "SMALLMONEY"
                    decl = "CURRENCY"
                Case "DOUBLE", "FLOAT", "REAL", "SINGLE", "FLOAT8", "FLOAT4", "IEEEDOUBLE", "NUMBER"
                    decl = "DOUBLE"
                Case "DECIMAL", "NUMERIC"
                    decl = "DECIMAL" & If(args <> "", "(" & args & ")", "")
                Case "BIGINT"
                    decl = "BIGINT"
                Case "INT", "INTEGER", "LONG", "SMALLINT", "SHORT", "TINYINT", "BYTE", "INTEGER1", "INTEGER2", "INTEGER4"
                    decl = "INTEGER"
                Case ""
                    decl = ""
                Case Else
                    decl = typ & If(args <> "", "(" & args & ")", "")
            End Select
            Return (name & " " & decl & " " & Text(rest) & If(isText, " COLLATE NOCASE", "")).Replace("  ", " ").Trim()
        End Function

        ''' <summary>The column definitions of a table as SQLite holds them.</summary>
        Private Function TableDefs(ByVal cnn As SqliteConnection, ByVal table As String) As List(Of List(Of Tok))
            Dim sql As String = Nothing
            Using c As New SqliteCommand("SELECT sql FROM sqlite_master WHERE type='table' AND name=@n COLLATE NOCASE", cnn)
                c.Parameters.Add(New SqliteParameter("@n", table))
                sql = TryCast(c.ExecuteScalar(), String)
            End Using
            If sql Is Nothing Then Throw New Exception("The Microsoft Jet database engine cannot find the input table or query '" & table & "'.")
            Dim l As List(Of Tok) = Nest(Tokenize(sql, True))
            Return SplitCommas(l.Find(Function(x) x.IsParen).Kids)
        End Function

        ''' <summary>SQLite has no ALTER COLUMN and drops one column at a time: the table is built anew.</summary>
        Private Sub RebuildTable(ByVal cnn As SqliteConnection, ByVal table As String, ByVal replace As Dictionary(Of String, String), ByVal drop As HashSet(Of String))
            Dim defs As List(Of List(Of Tok)) = TableDefs(cnn, table)
            Dim cols As New List(Of String)
            Dim newDefs As New List(Of String)
            Dim realName As String = table
            For Each d As List(Of Tok) In defs
                If d.Count = 0 Then Continue For
                Dim isCol As Boolean = Not d(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK")
                Dim n As String = d(0).Name
                If isCol AndAlso drop.Contains(n) Then drop.Remove(n) : Continue For
                If isCol AndAlso replace.ContainsKey(n) Then
                    newDefs.Add(replace(n))
                    replace.Remove(n)
                Else
                    newDefs.Add(Text(d))
                End If
                If isCol Then cols.Add(Q(n))
            Next
            For Each k As String In drop
                Throw New Exception("Field '" & k & "' does not exist in table '" & table & "'.")
            Next
            For Each k As String In replace.Keys
                Throw New Exception("Field '" & k & "' does not exist in table '" & table & "'.")
            Next
            Dim idx As New List(Of String)
            Using c As New SqliteCommand("SELECT sql FROM sqlite_master WHERE type='index' AND sql IS NOT NULL AND tbl_name=@n COLLATE NOCASE", cnn)
                c.Parameters.Add(New SqliteParameter("@n", table))
                Using r = c.ExecuteReader()
                    While r.Read()
                        idx.Add(CStr(r(0)))
                    End While
                End Using
            End Using
            Dim tmp As String = Q(table & "__jet_rebuild")
            Exec(cnn, "CREATE TABLE " & tmp & " (" & String.Join(", ", newDefs) & ")")
            Exec(cnn, "INSERT INTO " & tmp & " (" & String.Join(", ", cols) & ") SELECT " & String.Join(", ", cols) & " FROM " & Q(table))
            Exec(cnn, "DROP TABLE " & Q(table))
            Exec(cnn, "ALTER TABLE " & tmp & " RENAME TO " & Q(table))
            For Each s As String In idx
                Try
                    Exec(cnn, s)
                Catch ex As SqliteException
                    ' the index was on a dropped column
                End Try
            Next
        End Sub

        ' ---------------------------------------------------------------- statements

        ''' <summary>The SQLite text for one statement; order gets the name (or "") of each parameter
        ''' marker in turn. Nothing when the statement has been carried out here.</summary>
        Friend Function Translate(ByVal sql As String, ByVal cnn As OleDbConnection, ByVal order As List(Of String), ByRef isDdl As Boolean) As String
            Dim db As SqliteConnection = cnn.Inner
            Dim flat As List(Of Tok) = Tokenize(sql, cnn.IsTSql)
            While flat.Count > 0 AndAlso flat(flat.Count - 1).IsOp(";")
                flat.RemoveAt(flat.Count - 1)
            End While
            ' USE db [next statement]
            While flat.Count >= 2 AndAlso flat(0).IsWord("USE")
                cnn.ChangeDatabase(flat(1).Name)
                db = cnn.Inner
                flat.RemoveRange(0, 2)
                If flat.Count > 0 AndAlso flat(0).IsOp(";") Then flat.RemoveAt(0)
            End While
            If flat.Count = 0 Then Return Nothing
            If cnn.IsExcel Then ExcelNames(flat)
            If cnn.IsTSql Then Catalogs(flat, cnn)
            For i As Integer = flat.Count - 2 To 0 Step -1
                ' the dbo. schema prefix
                If flat(i).Kind = TK.Word AndAlso String.Equals(flat(i).Name, "dbo", StringComparison.OrdinalIgnoreCase) AndAlso flat(i + 1).IsOp(".") Then
                    If i + 2 < flat.Count Then flat(i + 2).Pre = flat(i).Pre
                    flat.RemoveRange(i, 2)
                End If
            Next
            For Each t As Tok In flat
                If t.Kind = TK.Param Then
                    order.Add(If(t.Text = "?", "", t.Text))
                    t.Text = "?"
                End If
            Next
            Dim l As List(Of Tok) = Nest(flat)
            Dim verb As String = l(0).Text.ToUpperInvariant()
            isDdl = (verb = "CREATE" OrElse verb = "ALTER" OrElse verb = "DROP" OrElse verb = "EXEC" OrElse verb = "EXECUTE")

            If verb = "CREATE" AndAlso l.Count >= 3 AndAlso l(1).IsWord("DATABASE") Then
                Dim name As String = l(2).Name
                If ServerDbFile(name, False) IsNot Nothing Then Throw New Exception("Database '" & name & "' already exists. Choose a different database name.")
                ServerDbFile(name, True)
                Return Nothing
            End If
            If verb = "DROP" AndAlso l.Count >= 3 AndAlso l(1).IsWord("DATABASE") Then
                Dim f As String = ServerDbFile(l(2).Name, False)
                If f Is Nothing Then Throw New Exception("Cannot drop the database '" & l(2).Name & "', because it does not exist.")
                IO.File.Delete(f)
                Return Nothing
            End If
            If (verb = "EXEC" OrElse verb = "EXECUTE") AndAlso l.Count >= 2 AndAlso l(1).IsWord("sp_rename") Then
                Dim a As List(Of List(Of Tok)) = SplitCommas(l.GetRange(2, l.Count - 2))
                Dim from As String = Text(a(0)).Trim("'"c)
                Dim toName As String = Text(a(1)).Trim("'"c)
                If a.Count > 2 AndAlso Text(a(2)).Trim("'"c).ToUpperInvariant() = "COLUMN" Then
                    Dim p As Integer = from.LastIndexOf("."c)
                    Exec(db, "ALTER TABLE " & Q(Unbracket(from.Substring(0, p))) & " RENAME COLUMN " & Q(Unbracket(from.Substring(p + 1))) & " TO " & Q(toName))
                Else
                    Exec(db, "ALTER TABLE " & Q(Unbracket(from)) & " RENAME TO " & Q(toName))
                End If
                Return Nothing
            End If

            If verb = "CREATE" Then
                Dim j As Integer = 1
                While j < l.Count AndAlso l(j).IsWord("UNIQUE", "CLUSTERED", "NONCLUSTERED")
                    j += 1
                End While
                If j < l.Count AndAlso l(j).IsWord("TABLE") Then
                    Dim p As Integer = l.FindIndex(Function(x) x.IsParen)
                    Dim defs As New List(Of String)
                    For Each d As List(Of Tok) In SplitCommas(l(p).Kids)
                        RewriteList(d, cnn)
                        defs.Add(ColumnDef(d))
                    Next
                    Return Text(l.GetRange(0, p)) & " (" & String.Join(", ", defs) & ")"
                End If
                If j < l.Count AndAlso l(j).IsWord("INDEX") Then
                    ' index names are per table in Jet and SQL Server, per database in SQLite
                    Dim onAt As Integer = l.FindIndex(Function(x) x.IsWord("ON"))
                    Dim tname As String = l(onAt + 1).Name
                    Dim iname As String = l(j + 1).Name
                    Return "CREATE " & If(l(1).IsWord("UNIQUE"), "UNIQUE ", "") & "INDEX " & Q(tname & "_" & iname) & " ON " & Q(tname) & " " & Text(l.GetRange(onAt + 2, l.Count - onAt - 2))
                End If
            End If

            If verb = "ALTER" AndAlso l.Count >= 4 AndAlso l(1).IsWord("TABLE") Then
                Dim table As String = l(2).Name
                Dim rest As List(Of Tok) = l.GetRange(4, l.Count - 4)
                If l(3).IsWord("ADD") Then
                    If rest.Count > 0 AndAlso rest(0).IsWord("COLUMN") Then rest.RemoveAt(0)
                    ' ADD CONSTRAINT, PRIMARY KEY, UNIQUE or FOREIGN KEY is accepted and ignored,
                    ' and no constraint is made. Later duplicate or orphan rows are therefore
                    ' stored here, where Jet and SQL Server would reject them.
                    If rest.Count > 0 AndAlso rest(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN") Then Return Nothing
                    For Each d As List(Of Tok) In SplitCommas(rest)
                        RewriteList(d, cnn)
                        Exec(db, "ALTER TABLE " & Q(table) & " ADD COLUMN " & ColumnDef(d))
                    Next
                    Return Nothing
                ElseIf l(3).IsWord("ALTER") Then
                    If rest.Count > 0 AndAlso rest(0).IsWord("COLUMN") Then rest.RemoveAt(0)
                    Dim rep As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    rep(rest(0).Name) = ColumnDef(rest)
                    RebuildTable(db, table, rep, New HashSet(Of String)(StringComparer.OrdinalIgnoreCase))
                    Return Nothing
                ElseIf l(3).IsWord("DROP") Then
                    If rest.Count > 0 AndAlso rest(0).IsWord("COLUMN") Then rest.RemoveAt(0)
                    ' DROP CONSTRAINT likewise does nothing; it succeeds even for a constraint
                    ' name that does not exist, which Jet and SQL Server report as an error.
                    If rest.Count > 0 AndAlso rest(0).IsWord("CONSTRAINT") Then Return Nothing
                    Dim drop As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                    For Each d As List(Of Tok) In SplitCommas(rest)
                        If d.Count > 0 Then drop.Add(d(0).Name)
                    Next
                    RebuildTable(db, table, New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase), drop)
                    Return Nothing
                End If
            End If

            If verb = "INSERT" AndAlso l.Count > 1 AndAlso Not l(1).IsWord("INTO") Then l.Insert(1, New Tok(TK.Word, "INTO"))

            RewriteList(l, cnn)

            If verb = "UPDATE" Then Return UpdateJoin(l)
            Return Text(l)
        End Function

        ''' <summary>UPDATE with joins: Jet's "UPDATE t A LEFT JOIN … SET …" and T-SQL's
        ''' "UPDATE x SET … FROM t A JOIN …" become correlated SQLite UPDATEs of t.</summary>
        Private Function UpdateJoin(ByVal l As List(Of Tok)) As String
            Dim setAt As Integer = l.FindIndex(Function(x) x.IsWord("SET"))
            If setAt < 0 Then Return Text(l)
            Dim fromAt As Integer = l.FindIndex(setAt, Function(x) x.IsWord("FROM"))
            Dim whereAt As Integer = l.FindIndex(setAt, Function(x) x.IsWord("WHERE"))
            Dim target As List(Of Tok) = l.GetRange(1, setAt - 1)
            Dim source As List(Of Tok)
            Dim assignEnd As Integer = If(fromAt >= 0, fromAt, If(whereAt >= 0, whereAt, l.Count))
            Dim assigns As List(Of List(Of Tok)) = SplitCommas(l.GetRange(setAt + 1, assignEnd - setAt - 1))
            Dim cond As List(Of Tok) = If(whereAt >= 0, l.GetRange(whereAt + 1, l.Count - whereAt - 1), Nothing)
            Dim table As String, aliasName As String
            If fromAt >= 0 Then
                ' T-SQL: the target is a name or an alias of the FROM list
                source = l.GetRange(fromAt + 1, If(whereAt >= 0, whereAt, l.Count) - fromAt - 1)
                Dim x As String = target(0).Name
                table = x : aliasName = x
                Dim flat As New List(Of Tok)
                Flatten(source, flat)
                For k As Integer = 0 To flat.Count - 1
                    If flat(k).Kind <> TK.Word OrElse IsBoundary(flat(k)) Then Continue For
                    If k > 0 AndAlso (flat(k - 1).IsOp(".") OrElse flat(k - 1).IsWord("AS")) Then Continue For
                    If k + 1 < flat.Count AndAlso flat(k + 1).IsOp(".") Then Continue For
                    Dim a As String = flat(k).Name
                    Dim nx As Integer = k + 1
                    If nx < flat.Count AndAlso flat(nx).IsWord("AS") Then nx += 1
                    If nx < flat.Count AndAlso flat(nx).Kind = TK.Word AndAlso Not IsBoundary(flat(nx)) Then a = flat(nx).Name
                    If String.Equals(a, x, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(flat(k).Name, x, StringComparison.OrdinalIgnoreCase) Then
                        table = flat(k).Name : aliasName = a : Exit For
                    End If
                Next
            Else
                If Not target.Exists(Function(x) x.IsWord("JOIN")) AndAlso target.Count = 1 Then
                    ' plain UPDATE: SET's left sides lose any table qualifier
                    For Each a As List(Of Tok) In assigns
                        Dim eq As Integer = a.FindIndex(Function(x) x.IsOp("="))
                        If eq > 1 Then a.RemoveRange(0, eq - 1)
                    Next
                    Return "UPDATE " & Text(target) & " SET " & Text(JoinCommas(assigns)) & If(cond IsNot Nothing, " WHERE " & Text(cond), "")
                End If
                source = target
                Dim flat As New List(Of Tok)
                Flatten(target, flat)
                table = flat(0).Name
                aliasName = If(flat.Count > 1 AndAlso flat(1).Kind = TK.Word AndAlso Not IsBoundary(flat(1)), flat(1).Name, table)
            End If
            Dim src As String = Text(source)
            Dim key As String = Q(aliasName) & ".rowid"
            Dim sets As New List(Of String)
            For Each a As List(Of Tok) In assigns
                Dim eq As Integer = a.FindIndex(Function(x) x.IsOp("="))
                Dim col As String = a(eq - 1).Name
                sets.Add(Q(col) & " = (SELECT " & Text(a.GetRange(eq + 1, a.Count - eq - 1)) & " FROM " & src & " WHERE " & key & " = jet__u.rowid)")
            Next
            Return "UPDATE " & Q(table) & " AS jet__u SET " & String.Join(", ", sets) & " WHERE jet__u.rowid IN (SELECT " & key & " FROM " & src & If(cond IsNot Nothing, " WHERE " & Text(cond), "") & ")"
        End Function

        Private Sub Flatten(ByVal l As List(Of Tok), ByVal into As List(Of Tok))
            For Each t As Tok In l
                If t.Kids IsNot Nothing Then
                    Flatten(t.Kids, into)
                Else
                    into.Add(t)
                End If
            Next
        End Sub

        ' ---------------------------------------------------------------- Excel

        ''' <summary>['Sheet1'], [Sheet1$], Sheet1$ name the sheet's table.</summary>
        Private Sub ExcelNames(ByVal flat As List(Of Tok))
            For Each t As Tok In flat
                If t.Kind <> TK.Word OrElse Not t.Text.StartsWith("[") Then Continue For
                Dim n As String = t.Name.Trim("'"c)
                If n.EndsWith("$") Then n = n.Substring(0, n.Length - 1)
                If n <> t.Name Then t.Text = Q(n)
            Next
        End Sub

        ''' <summary>Each sheet of the workbook becomes a table of the in-memory database: its first row
        ''' names the columns (HDR=YES); a column of numbers is DOUBLE, of dates DATETIME, else TEXT.</summary>
        Friend Sub LoadWorkbook(ByVal cnn As SqliteConnection, ByVal file As String)
            Dim wb As NPOI.SS.UserModel.IWorkbook
            Try
                Using fs As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    wb = NPOI.SS.UserModel.WorkbookFactory.Create(fs)
                End Using
            Catch ex As Exception
                Throw New Exception("External table is not in the expected format. " & ex.Message, ex)
            End Try
            For s As Integer = 0 To wb.NumberOfSheets - 1
                Dim sh As NPOI.SS.UserModel.ISheet = wb.GetSheetAt(s)
                Dim names As New List(Of String)
                Dim rows As New List(Of Object())
                Dim first As Integer = sh.FirstRowNum
                Dim hdr As NPOI.SS.UserModel.IRow = sh.GetRow(first)
                Dim nCols As Integer = 0
                For r As Integer = first To sh.LastRowNum
                    Dim row As NPOI.SS.UserModel.IRow = sh.GetRow(r)
                    If row IsNot Nothing Then nCols = Math.Max(nCols, CInt(row.LastCellNum))
                Next
                For c As Integer = 0 To nCols - 1
                    Dim v As Object = If(hdr Is Nothing, Nothing, CellValue(hdr.GetCell(c)))
                    Dim n As String = If(v Is Nothing OrElse CStr(v).Trim() = "", "F" & (c + 1), Convert.ToString(v, CultureInfo.CurrentCulture).Trim().Replace("."c, "#"c))
                    Dim u As String = n
                    Dim k As Integer = 1
                    While names.Exists(Function(x) String.Equals(x, u, StringComparison.OrdinalIgnoreCase))
                        k += 1
                        u = n & k
                    End While
                    names.Add(u)
                Next
                For r As Integer = first + 1 To sh.LastRowNum
                    Dim row As NPOI.SS.UserModel.IRow = sh.GetRow(r)
                    Dim vals(nCols - 1) As Object
                    If row IsNot Nothing Then
                        For c As Integer = 0 To nCols - 1
                            vals(c) = CellValue(row.GetCell(c))
                        Next
                    End If
                    rows.Add(vals)
                Next
                While rows.Count > 0 AndAlso Array.TrueForAll(rows(rows.Count - 1), Function(x) x Is Nothing)
                    rows.RemoveAt(rows.Count - 1)
                End While
                If nCols = 0 Then names.Add("F1") : nCols = 1
                Dim decls As New List(Of String)
                For c As Integer = 0 To nCols - 1
                    Dim cc As Integer = c
                    Dim vs As List(Of Object) = rows.ConvertAll(Function(x) If(cc < x.Length, x(cc), Nothing)).FindAll(Function(x) x IsNot Nothing)
                    Dim decl As String = "TEXT COLLATE NOCASE"
                    ' Jet guesses a sheet column's type from its first rows (TypeGuessRows, 8 by
                    ' default) and, without IMEX=1, gives Null for values of the minority type.
                    ' Here every row is checked, and a column of mixed types becomes text with all
                    ' of its values kept.
                    If vs.Count > 0 AndAlso vs.TrueForAll(Function(x) TypeOf x Is Double) Then
                        decl = "DOUBLE"
                    ElseIf vs.Count > 0 AndAlso vs.TrueForAll(Function(x) TypeOf x Is Date) Then
                        decl = "DATETIME"
                    ElseIf vs.Count > 0 AndAlso vs.TrueForAll(Function(x) TypeOf x Is Boolean) Then
                        decl = "BOOLEAN"
                    Else
                        For Each x As Object() In rows
                            If c < x.Length AndAlso x(c) IsNot Nothing Then x(c) = If(TypeOf x(c) Is Date, CStr(CDate(x(c))), Convert.ToString(x(c), CultureInfo.CurrentCulture))
                        Next
                    End If
                    decls.Add(Q(names(c)) & " " & decl)
                Next
                Dim tname As String = Q(sh.SheetName)
                Exec(cnn, "CREATE TABLE " & tname & " (" & String.Join(", ", decls) & ")")
                Using ins As New SqliteCommand("INSERT INTO " & tname & " VALUES (" & String.Join(", ", Enumerable.Repeat("?", nCols)) & ")", cnn)
                    For Each x As Object() In rows
                        ins.Parameters.Clear()
                        For c As Integer = 0 To nCols - 1
                            ins.Parameters.Add(New SqliteParameter() With {.Value = ToSqliteValue(If(c < x.Length, x(c), Nothing))})
                        Next
                        ins.ExecuteNonQuery()
                    Next
                End Using
            Next
        End Sub

        Private Function CellValue(ByVal cell As NPOI.SS.UserModel.ICell) As Object
            If cell Is Nothing Then Return Nothing
            Dim t As NPOI.SS.UserModel.CellType = cell.CellType
            If t = NPOI.SS.UserModel.CellType.Formula Then t = cell.CachedFormulaResultType
            Select Case t
                Case NPOI.SS.UserModel.CellType.Numeric
                    If NPOI.SS.UserModel.DateUtil.IsCellDateFormatted(cell) Then Return cell.DateCellValue
                    Return cell.NumericCellValue
                Case NPOI.SS.UserModel.CellType.String
                    Dim s As String = cell.StringCellValue
                    Return If(s = "", Nothing, s)
                Case NPOI.SS.UserModel.CellType.Boolean
                    Return cell.BooleanCellValue
            End Select
            Return Nothing
        End Function

    End Module

End Namespace
