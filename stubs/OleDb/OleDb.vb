' Stand-in for System.Data.OleDb and the OLE DB providers the program names (Microsoft.Jet.OLEDB.4.0,
' Microsoft.ACE.OLEDB.12.0, SQLOLEDB, MSDAORA, and Excel workbooks through Extended Properties).
' Mono's own System.Data.OleDb throws in every constructor, so the project binds to these classes.
' The work is done by SQLite through Mono.Data.Sqlite (Debian: libmono-sqlite4.0-cil, libsqlite3-0):
'   - Jet/ACE "Data Source=<file>"            : the SQLite file at that path.
'   - SQLOLEDB (and SqlClient) "database=<D>" : the SQLite file <D>.db in the folder named by the
'     environment variable REFSCHED_SQLSERVER_DIR (default: <LocalApplicationData>/RefSchedSqlServer);
'     master.db is made on first use, CREATE DATABASE makes a file. MSDAORA: the file <Data Source>.db there.
'   - Extended Properties="Excel …"           : the workbook's sheets loaded into an in-memory database.
' JetSql.vb turns the Jet SQL / T-SQL text into SQLite.
Option Strict Off
Imports System.Collections.Generic
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace OleDb

    Public Enum OleDbType
        [Integer] = 3
        Binary = 128
    End Enum

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Inherits DbConnection

        Private mCnnStr As String = ""
        Private mState As ConnectionState = ConnectionState.Closed
        Private mDatabase As String = ""
        Private mSource As String = ""
        Friend Inner As SqliteConnection
        Friend IsTSql As Boolean
        Friend IsExcel As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            mCnnStr = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return mCnnStr
            End Get
            Set(ByVal value As String)
                mCnnStr = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return mDatabase
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return mSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "SQLite " & SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return mState
            End Get
        End Property

        Public Overrides Sub Open()
            If mState = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            JetSql.RegisterFunctions()
            IsTSql = False
            IsExcel = False
            Try
                Dim b As New DbConnectionStringBuilder()
                b.ConnectionString = mCnnStr
                Dim provider As String = Key(b, "Provider").ToUpperInvariant()
                Dim ext As String = Key(b, "Extended Properties")
                mSource = Key(b, "Data Source", "Server", "Address", "Addr")
                If ext.ToUpperInvariant().Contains("EXCEL") Then
                    IsExcel = True
                    Dim f As String = JetSql.LocalPath(mSource)
                    If Not IO.File.Exists(f) Then Throw New Exception("Could not find file '" & mSource & "'.")
                    Inner = New SqliteConnection("Data Source=:memory:;Version=3")
                    Inner.Open()
                    JetSql.LoadWorkbook(Inner, f)
                    mDatabase = IO.Path.GetFileNameWithoutExtension(f)
                ElseIf provider.StartsWith("SQLOLEDB") OrElse provider.StartsWith("MSDAORA") OrElse (provider = "" AndAlso Key(b, "Server", "Address", "Addr", "Database", "Initial Catalog") <> "") Then
                    IsTSql = True
                    Dim db As String = Key(b, "Database", "Initial Catalog")
                    If provider.StartsWith("MSDAORA") Then db = mSource
                    If db = "" Then db = "master"
                    Dim f As String = JetSql.ServerDbFile(db, provider.StartsWith("MSDAORA"))
                    If f Is Nothing Then Throw New Exception("Cannot open database """ & db & """ requested by the login. The login failed.")
                    OpenFile(f, db)
                Else
                    If mSource = "" Then Throw New Exception("The connection string has no Data Source.")
                    Dim f As String = JetSql.LocalPath(mSource)
                    If Not IO.File.Exists(f) Then Throw New Exception("Could not find file '" & mSource & "'.")
                    OpenFile(f, IO.Path.GetFileNameWithoutExtension(f))
                End If
            Catch ex As Exception
                If Inner IsNot Nothing Then Inner.Dispose()
                Inner = Nothing
                ' Open failures surface as a plain Exception carrying the Jet-style message, where
                ' the real class throws OleDbException.
                If TypeOf ex Is SqliteException AndAlso ex.Message.Contains("not a database") Then Throw New Exception("Unrecognized database format '" & mSource & "'.", ex)
                Throw
            End Try
            mState = ConnectionState.Open
        End Sub

        Private Sub OpenFile(ByVal f As String, ByVal db As String)
            Inner = New SqliteConnection("Data Source=" & f & ";Version=3;FailIfMissing=True")
            Inner.Open()
            mDatabase = db
            JetSql.SyncDateTriggers(Inner)
        End Sub

        ''' <summary>USE db on the SQL Server path: the connection moves to that database's file.</summary>
        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Dim f As String = JetSql.ServerDbFile(databaseName, False)
            If f Is Nothing Then Throw New Exception("Database '" & databaseName & "' does not exist. Make sure that the name is entered correctly.")
            If Inner IsNot Nothing Then Inner.Close() : Inner.Dispose()
            OpenFile(f, databaseName)
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then
                Inner.Close()
                Inner.Dispose()
                Inner = Nothing
            End If
            mState = ConnectionState.Closed
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            ' Transactions always fail with NotSupportedException in this stub, unlike the real
            ' OleDbConnection, which starts one through the provider.
            Throw New NotSupportedException("Transactions are not used by the program.")
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        ''' <summary>The Tables schema: TABLE_NAME and TABLE_TYPE ("TABLE"/"VIEW") of each table, from
        ''' sqlite_master; a workbook's sheets are named "Sheet$" as Jet names them.</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions() As Object) As DataTable
            ' Only the Tables schema is served here, with four columns; the real method also
            ' serves other schemas and adds further columns such as TABLE_GUID, DESCRIPTION and
            ' DATE_CREATED.
            If schema <> OleDbSchemaGuid.Tables Then Throw New NotSupportedException("Only the Tables schema is available.")
            If Inner Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            Dim t As New DataTable("Tables")
            For Each c As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                t.Columns.Add(c, GetType(String))
            Next
            Using c As New SqliteCommand("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' ORDER BY name", Inner)
                Using r = c.ExecuteReader()
                    While r.Read()
                        Dim name As String = CStr(r(0)) & If(IsExcel, "$", "")
                        Dim typ As String = If(CStr(r(1)) = "table", "TABLE", "VIEW")
                        If restrictions IsNot Nothing Then
                            If restrictions.Length > 2 AndAlso restrictions(2) IsNot Nothing AndAlso Not String.Equals(CStr(restrictions(2)), name, StringComparison.OrdinalIgnoreCase) Then Continue While
                            If restrictions.Length > 3 AndAlso restrictions(3) IsNot Nothing AndAlso Not String.Equals(CStr(restrictions(3)), typ, StringComparison.OrdinalIgnoreCase) Then Continue While
                        End If
                        t.Rows.Add(DBNull.Value, DBNull.Value, name, typ)
                    End While
                End Using
            End Using
            Return t
        End Function

        Private Shared Function Key(ByVal b As DbConnectionStringBuilder, ByVal ParamArray names() As String) As String
            For Each n As String In names
                Dim v As Object = Nothing
                If b.TryGetValue(n, v) AndAlso v IsNot Nothing AndAlso v.ToString().Trim() <> "" Then Return v.ToString().Trim()
            Next
            Return ""
        End Function
    End Class

    Public Class OleDbCommand
        Inherits DbCommand

        Private mText As String = ""
        Private mCnn As OleDbConnection
        Private mType As CommandType = CommandType.Text
        Private mTimeout As Integer = 30
        Protected mParams As OleDbParameterCollection

        Public Sub New()
            mParams = New OleDbParameterCollection()
        End Sub

        Public Sub New(ByVal cmdText As String)
            Me.New()
            mText = If(cmdText, "")
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.New(cmdText)
            mCnn = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return mTimeout
            End Get
            Set(ByVal value As Integer)
                mTimeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return mType
            End Get
            Set(ByVal value As CommandType)
                mType = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Public Shadows Property Connection As OleDbConnection
            Get
                Return mCnn
            End Get
            Set(ByVal value As OleDbConnection)
                mCnn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mCnn
            End Get
            Set(ByVal value As DbConnection)
                mCnn = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParams
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mParams
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction

        ''' <summary>
        ''' Cancel is an empty body here; the real command asks the provider to stop a running
        ''' statement.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing here; the real command asks the provider to prepare the statement.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        ''' <summary>Translates the text and binds the parameters; Nothing when the statement was done
        ''' by the translator itself (CREATE DATABASE, USE, a table rebuild …).</summary>
        Private Function MakeCommand(ByRef isDdl As Boolean) As SqliteCommand
            If mCnn Is Nothing OrElse mCnn.State <> ConnectionState.Open OrElse mCnn.Inner Is Nothing Then
                Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            End If
            Dim order As New List(Of String)
            Dim sql As String = JetSql.Translate(mText, mCnn, order, isDdl)
            If sql Is Nothing Then Return Nothing
            Dim c As New SqliteCommand(sql, mCnn.Inner)
            c.CommandTimeout = mTimeout
            Dim pos As Integer = 0
            For Each name As String In order
                Dim p As OleDbParameter = Nothing
                ' A placeholder whose name matches a parameter (case ignored, leading @ ignored)
                ' takes that parameter, and only unnamed or unmatched ones fall back to the next
                ' unused parameter in order. The real OleDbCommand binds strictly by position and
                ' ignores names, so two placeholders with the same name here can both read one
                ' parameter.
                If name <> "" Then p = mParams.Find(name)
                If p Is Nothing Then
                    If pos >= mParams.Count Then Throw New Exception("No value given for one or more required parameters.")
                    p = mParams(pos)
                    pos += 1
                End If
                c.Parameters.Add(New SqliteParameter() With {.Value = JetSql.ToSqliteValue(p.Value)})
            Next
            Return c
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Dim isDdl As Boolean
            Dim c As SqliteCommand = MakeCommand(isDdl)
            If c Is Nothing Then
                If isDdl Then JetSql.SyncDateTriggers(mCnn.Inner)
                Return -1
            End If
            Using c
                Dim n As Integer = c.ExecuteNonQuery()
                If isDdl Then
                    JetSql.SyncDateTriggers(mCnn.Inner)
                    Return -1
                End If
                Return n
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r As OleDbDataReader = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
                Return Nothing
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        ''' <summary>
        ''' The behavior argument is ignored, so CommandBehavior.CloseConnection does not close the
        ''' connection when the reader closes, unlike the real OleDbCommand.
        ''' </summary>
        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim isDdl As Boolean
            Dim c As SqliteCommand = MakeCommand(isDdl)
            If c Is Nothing Then
                If isDdl Then JetSql.SyncDateTriggers(mCnn.Inner)
                Return New OleDbDataReader(Nothing)
            End If
            Dim r As OleDbDataReader
            Using c
                r = New OleDbDataReader(c.ExecuteReader())
            End Using
            If isDdl Then JetSql.SyncDateTriggers(mCnn.Inner)
            Return r
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    ''' <summary>Reads SQLite rows and hands values back typed as Jet would: Integer, Double, Decimal
    ''' (Currency), Boolean (YesNo), Date, String, Byte(); DBNull for NULL. The rows are read at once
    ''' and the SQLite statement is let go, so an unclosed reader never locks a table.</summary>
    Public Class OleDbDataReader
        Inherits DbDataReader

        Private mNames() As String = {}
        Private mTypes() As Type = {}
        Private ReadOnly mRows As New List(Of Object())
        Private mRow As Integer = -1
        Private mClosed As Boolean
        Private mAffected As Integer = -1

        Friend Sub New(ByVal r As SqliteDataReader)
            If r Is Nothing Then Return
            Dim n As Integer = r.FieldCount
            ReDim mNames(n - 1)
            ReDim mTypes(n - 1)
            Dim decl(n - 1) As String
            For i As Integer = 0 To n - 1
                mNames(i) = r.GetName(i)
                decl(i) = JetSql.DeclaredName(r.GetDataTypeName(i))
                mTypes(i) = JetSql.DeclaredType(decl(i))
            Next
            While n > 0 AndAlso r.Read()
                Dim v(n - 1) As Object
                For i As Integer = 0 To n - 1
                    v(i) = JetSql.FromSqlite(r.GetValue(i), decl(i))
                Next
                mRows.Add(v)
            End While
            mAffected = r.RecordsAffected
            r.Close()
            For i As Integer = 0 To n - 1
                ' An expression column's reported type comes from the values actually returned.
                ' For example, 2 and 2.5 in one column give Double, and 2 with "x" gives String
                ' with 2 turned into "2". An empty or all-NULL result reports String, where the
                ' real reader takes the type from the provider.
                If mTypes(i) IsNot Nothing Then Continue For
                ' An expression: the type its values share (Double where whole and other numbers mix).
                Dim t As Type = Nothing
                For Each v As Object() In mRows
                    If v(i) Is DBNull.Value Then Continue For
                    Dim vt As Type = v(i).GetType()
                    If t Is Nothing OrElse t Is vt Then
                        t = vt
                    ElseIf IsNumber(t) AndAlso IsNumber(vt) Then
                        t = GetType(Double)
                    Else
                        t = GetType(String)
                    End If
                Next
                mTypes(i) = If(t, GetType(String))
                For Each v As Object() In mRows
                    If v(i) IsNot DBNull.Value AndAlso v(i).GetType() IsNot mTypes(i) Then v(i) = If(mTypes(i) Is GetType(String), CStr(v(i)), Convert.ChangeType(v(i), mTypes(i)))
                Next
            Next
        End Sub

        Private Shared Function IsNumber(ByVal t As Type) As Boolean
            Return t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Double)
        End Function

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mRows.Count > 0
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            If mClosed OrElse mRow >= mRows.Count Then Return False
            mRow += 1
            Return mRow < mRows.Count
        End Function

        ''' <summary>
        ''' Always False, so a batch never yields a second result set, unlike the real reader.
        ''' </summary>
        Public Overrides Function NextResult() As Boolean
            Return False
        End Function

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mNames.Length
            End Get
        End Property

        Public Overrides ReadOnly Property VisibleFieldCount As Integer
            Get
                Return FieldCount
            End Get
        End Property

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return mNames(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            For i As Integer = 0 To FieldCount - 1
                If String.Equals(mNames(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return GetFieldType(ordinal).Name
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return mTypes(ordinal)
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            If mClosed Then Throw New InvalidOperationException("Invalid attempt to read when the reader is closed.")
            If mRow < 0 OrElse mRow >= mRows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return mRows(mRow)(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return GetValue(ordinal) Is DBNull.Value
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim b() As Byte = CType(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return b.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
            Array.Copy(b, CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return GetString(ordinal)(0)
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim s As String = GetString(ordinal)
            If buffer Is Nothing Then Return s.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
            s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return New Guid(GetString(ordinal))
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        ''' <summary>
        ''' Only ColumnName, ColumnOrdinal and DataType are filled. The real schema table also has
        ''' ColumnSize, AllowDBNull, IsKey and other columns.
        ''' </summary>
        Public Overrides Function GetSchemaTable() As DataTable
            Dim t As New DataTable("SchemaTable")
            t.Columns.Add("ColumnName", GetType(String))
            t.Columns.Add("ColumnOrdinal", GetType(Integer))
            t.Columns.Add("DataType", GetType(Type))
            For i As Integer = 0 To FieldCount - 1
                t.Rows.Add(GetName(i), i, GetFieldType(i))
            Next
            Return t
        End Function

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mAffected
            End Get
        End Property

        ''' <summary>
        ''' Closing only marks the reader; the rows are already in memory and the connection is left
        ''' as it is.
        ''' </summary>
        Public Overrides Sub Close()
            mClosed = True
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>
        ''' Only SelectCommand is typed here; the typed Insert, Update and Delete command properties
        ''' and the RowUpdating/RowUpdated events of the real adapter are absent.
        ''' </summary>
        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

    Public Class OleDbParameter
        Inherits DbParameter

        Private mName As String = ""
        Private mValue As Object
        Private mSize As Integer
        Private mDbType As DbType = DbType.Object
        Private mSourceColumn As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            mName = If(name, "")
            mValue = value
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer)
            mName = If(name, "")
            Me.OleDbType = dataType
            mSize = size
        End Sub

        ''' <summary>
        ''' OleDbType is a plain property that is not tied to DbType. In the real parameter, setting
        ''' either one updates the other.
        ''' </summary>
        Public Property OleDbType As OleDbType

        Public Overrides Property DbType As DbType
            Get
                Return mDbType
            End Get
            Set(ByVal value As DbType)
                mDbType = value
            End Set
        End Property

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean

        Public Overrides Property ParameterName As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = If(value, "")
            End Set
        End Property

        Public Overrides Property Size As Integer
            Get
                Return mSize
            End Get
            Set(ByVal value As Integer)
                mSize = value
            End Set
        End Property

        Public Overrides Property SourceColumn As String
            Get
                Return mSourceColumn
            End Get
            Set(ByVal value As String)
                mSourceColumn = If(value, "")
            End Set
        End Property

        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current

        Public Overrides Property Value As Object
            Get
                Return mValue
            End Get
            Set(ByVal value As Object)
                mValue = value
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            mDbType = DbType.Object
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly mList As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            ' Any value is appended, including Nothing or a parameter already held by another
            ' collection; the real Add throws ArgumentNullException or ArgumentException for
            ' those.
            mList.Add(value)
            Return value
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return mList(index)
            End Get
        End Property

        ''' <summary>The parameter of that name (with or without its @), or Nothing.</summary>
        Friend Function Find(ByVal name As String) As OleDbParameter
            Dim i As Integer = IndexOf(name)
            If i < 0 Then Return Nothing
            Return mList(i)
        End Function

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            mList.Add(CType(value, OleDbParameter))
            Return mList.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            mList.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return mList.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(mList, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mList.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return mList(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            ' An unknown name makes IndexOf give -1, and List then throws
            ' ArgumentOutOfRangeException. The real collection throws IndexOutOfRangeException
            ' naming the parameter.
            Return mList(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return mList.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            ' Leading @ signs are stripped from both sides before a case-insensitive compare, so
            ' "@Id" finds "id". The real collection does not treat @ specially.
            Dim n As String = If(parameterName, "").TrimStart("@"c)
            For i As Integer = 0 To mList.Count - 1
                If String.Equals(mList(i).ParameterName.TrimStart("@"c), n, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            mList.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Sub Remove(ByVal value As Object)
            mList.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            mList.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            ' An unknown name fails inside List with ArgumentOutOfRangeException, not the real
            ' collection's IndexOutOfRangeException.
            mList.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            mList(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            mList(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return mList
            End Get
        End Property
    End Class

End Namespace
