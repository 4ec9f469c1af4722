' Stands in for ADOX (ADO Extensions for DDL and Security, msadox.dll), a Windows COM library that is
' not to be had here. Only the members the program calls: Catalog (Create, ActiveConnection, Tables),
' Table, Column, Index and Key with their collections, and the column Properties "AutoIncrement",
' "Nullable" and "Jet OLEDB:Allow Zero Length".
' It acts on the database file through the ADODB stand-in and so through the OleDb stand-in
' (stubs/OleDb), which turns the Jet DDL sent here into SQLite:
'   - Catalog.Create makes the file (an empty file is an empty SQLite database) and opens it;
'   - a Table appended to Tables becomes CREATE TABLE with its columns (as in Jet, a column is
'     NOT NULL unless its "Nullable" property is set), its primary key and foreign keys; other
'     indexes become CREATE INDEX;
'   - Tables(name) reads the table from the file and throws when there is none; setting the Name of
'     such a table, or of one of its columns, renames it in the file.
' Not kept: "Allow Zero Length" (a Jet text column without it refuses ""; here "" is stored), text
' sizes (Jet refuses a longer text), and a foreign key appended to a table that already exists
' (SQLite cannot add one; the key is not enforced).
Option Strict Off
Option Explicit On

Public Enum DataTypeEnum
    adSmallInt = 2
    adInteger = 3
    adDouble = 5
    adDate = 7
    adVarWChar = 202
    adLongVarWChar = 203
    adLongVarBinary = 205
End Enum

Public Enum KeyTypeEnum
    adKeyPrimary = 1
    adKeyForeign = 2
    adKeyUnique = 3
End Enum

Public Class Catalog
    Private mCnn As ADODB.Connection
    Public ReadOnly Property Tables As Tables

    Public Sub New()
        Tables = New Tables(Me)
    End Sub

    ''' <summary>The open ADODB.Connection the catalog works on; it may be set to a Connection, to a
    ''' connection string (a new connection is opened on it) or to Nothing.</summary>
    Public Property ActiveConnection As Object
        Get
            Return mCnn
        End Get
        Set(ByVal V As Object)
            If V Is Nothing Then
                mCnn = Nothing
            ElseIf TypeOf V Is String Then
                Dim C As New ADODB.Connection
                C.Open(CStr(V))
                mCnn = C
            Else
                mCnn = CType(V, ADODB.Connection)
            End If
        End Set
    End Property

    Friend ReadOnly Property Cnn As ADODB.Connection
        Get
            If mCnn Is Nothing OrElse Not mCnn.IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Return mCnn
        End Get
    End Property

    ''' <summary>Makes a new database file at the connection string's Data Source and opens it as
    ''' ActiveConnection. Fails when the file exists.</summary>
    Public Function Create(ByVal ConnectString As String) As Object
        Dim B As New System.Data.Common.DbConnectionStringBuilder()
        B.ConnectionString = ConnectString
        Dim Src As Object = Nothing
        If Not B.TryGetValue("Data Source", Src) OrElse CStr(Src).Trim() = "" Then Throw New ArgumentException("The connection string has no Data Source.")
        Dim F As String = CStr(Src).Trim().Trim(""""c)
        If IO.Path.DirectorySeparatorChar = "/"c Then F = F.Replace("\"c, "/"c)
        If IO.File.Exists(F) Then Throw New InvalidOperationException("Database already exists.")
        IO.File.Create(F).Dispose()
        Dim C As New ADODB.Connection
        C.Open(ConnectString)
        mCnn = C
        Return C
    End Function
End Class

Public Class Tables
    Private ReadOnly Cat As Catalog

    Friend Sub New(ByVal Cat As Catalog)
        Me.Cat = Cat
    End Sub

    ''' <summary>The table of that name in the file, with its columns; throws when there is none.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Table
        Get
            Dim Cols As List(Of KeyValuePair(Of String, Type))
            Try
                Cols = Cat.Cnn.ColumnsOf(CStr(Index))
            Catch ex As InvalidOperationException
                Throw
            Catch ex As Exception
                Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.", ex)
            End Try
            Dim T As New Table
            T.Name = CStr(Index)
            For Each C As KeyValuePair(Of String, Type) In Cols
                T.Columns.Append(C.Key, TypeOfField(C.Value))
            Next
            T.Attach(Cat)
            Return T
        End Get
    End Property

    Private Shared Function TypeOfField(ByVal T As Type) As DataTypeEnum
        If T Is GetType(Integer) OrElse T Is GetType(Long) Then Return DataTypeEnum.adInteger
        If T Is GetType(Short) Then Return DataTypeEnum.adSmallInt
        If T Is GetType(Double) OrElse T Is GetType(Single) OrElse T Is GetType(Decimal) Then Return DataTypeEnum.adDouble
        If T Is GetType(Date) Then Return DataTypeEnum.adDate
        If T Is GetType(Byte()) Then Return DataTypeEnum.adLongVarBinary
        Return DataTypeEnum.adVarWChar
    End Function

    ''' <summary>Creates the table in the file: CREATE TABLE with its columns and keys, then its other
    ''' indexes.</summary>
    Public Sub Append(ByVal Item As Object)
        Dim T As Table = CType(Item, Table)
        Dim Cnn As ADODB.Connection = Cat.Cnn
        Dim Parts As New List(Of String)
        Dim Pk As Index = Nothing
        For Each I As Index In T.Indexes.List
            If I.PrimaryKey Then Pk = I
        Next
        Dim PkDone As Boolean = False
        For Each C As Column In T.Columns.List
            Dim S As String = Q(C.Name) & " "
            If C.IsAutoIncrement Then
                ' Jet's counter, as the program's own DDL writes it; it is the primary key.
                S &= "AUTOINCREMENT PRIMARY KEY"
                If Pk IsNot Nothing AndAlso Pk.Columns.List.Count = 1 AndAlso String.Equals(Pk.Columns.List(0).Name, C.Name, StringComparison.OrdinalIgnoreCase) Then PkDone = True
            Else
                S &= SqlType(C) & If(C.IsNullable, " NULL", " NOT NULL")
            End If
            Parts.Add(S)
        Next
        If Pk IsNot Nothing AndAlso Not PkDone Then
            Parts.Add("CONSTRAINT " & Q(Pk.Name) & " PRIMARY KEY (" & ColumnList(Pk.Columns) & ")")
        End If
        For Each K As Key In T.Keys.List
            Parts.Add(KeySql(K))
        Next
        Cnn.Run("CREATE TABLE " & Q(T.Name) & " (" & String.Join(", ", Parts) & ")")
        For Each I As Index In T.Indexes.List
            If Not I.PrimaryKey Then Cnn.Run(IndexSql(T.Name, I))
        Next
        T.Attach(Cat)
    End Sub

    Friend Shared Function Q(ByVal Name As String) As String
        Return "[" & Name & "]"
    End Function

    Friend Shared Function ColumnList(ByVal Cols As Columns) As String
        Dim L As New List(Of String)
        For Each C As Column In Cols.List
            L.Add(Q(C.Name))
        Next
        Return String.Join(", ", L)
    End Function

    Private Shared Function SqlType(ByVal C As Column) As String
        Select Case C.Type
            Case DataTypeEnum.adSmallInt : Return "smallint"
            Case DataTypeEnum.adInteger : Return "int"
            Case DataTypeEnum.adDouble : Return "Double"
            Case DataTypeEnum.adDate : Return "DateTime"
            Case DataTypeEnum.adLongVarWChar : Return "Memo"
            Case DataTypeEnum.adLongVarBinary : Return "OLEObject"
            Case Else
                ' A text column without a size is Jet's longest text, 255.
                Return "varchar(" & If(C.DefinedSize > 0, C.DefinedSize, 255) & ")"
        End Select
    End Function

    Friend Shared Function IndexSql(ByVal TableName As String, ByVal I As Index) As String
        Return "CREATE " & If(I.Unique OrElse I.PrimaryKey, "UNIQUE ", "") & "INDEX " & Q(I.Name) & " ON " & Q(TableName) & " (" & ColumnList(I.Columns) & ")"
    End Function

    Private Shared Function KeySql(ByVal K As Key) As String
        If K.Type = KeyTypeEnum.adKeyPrimary Then Return "CONSTRAINT " & Q(K.Name) & " PRIMARY KEY (" & ColumnList(K.Columns) & ")"
        If K.Type = KeyTypeEnum.adKeyUnique Then Return "CONSTRAINT " & Q(K.Name) & " UNIQUE (" & ColumnList(K.Columns) & ")"
        Dim Rel As New List(Of String)
        For Each C As Column In K.Columns.List
            Rel.Add(Q(If(C.RelatedColumn <> "", C.RelatedColumn, C.Name)))
        Next
        Return "CONSTRAINT " & Q(K.Name) & " FOREIGN KEY (" & ColumnList(K.Columns) & ") REFERENCES " & Q(K.RelatedTable) & " (" & String.Join(", ", Rel) & ")"
    End Function
End Class

Public Class Table
    Private mName As String = ""
    Friend Cat As Catalog
    Public Property ParentCatalog As Catalog
    Public ReadOnly Property Columns As Columns
    Public ReadOnly Property Indexes As Indexes
    Public ReadOnly Property Keys As New Keys

    Public Sub New()
        Columns = New Columns(Me)
        Indexes = New Indexes(Me)
    End Sub

    ''' <summary>The table's name; on a table of the file, setting it renames the table there.</summary>
    Public Property Name As String
        Get
            Return mName
        End Get
        Set(ByVal V As String)
            If Cat IsNot Nothing AndAlso Not String.Equals(V, mName, StringComparison.Ordinal) Then
                Cat.Cnn.Run("ALTER TABLE " & Tables.Q(mName) & " RENAME TO " & Tables.Q(V))
            End If
            mName = V
        End Set
    End Property

    ''' <summary>From here on the table stands for the one in the catalog's file.</summary>
    Friend Sub Attach(ByVal C As Catalog)
        Cat = C
        If ParentCatalog Is Nothing Then ParentCatalog = C
    End Sub
End Class

Public Class [Property]
    Friend ReadOnly Name As String
    Public Property Value As Object

    Friend Sub New(ByVal Name As String, ByVal Value As Object)
        Me.Name = Name
        Me.Value = Value
    End Sub
End Class

Public Class Properties
    Private ReadOnly List As New List(Of [Property])

    ''' <summary>A provider property by name (case does not matter, as in Jet).</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As [Property]
        Get
            For Each P As [Property] In List
                If String.Equals(P.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return P
            Next
            Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
        End Get
    End Property

    Friend Sub Add(ByVal Name As String, ByVal Value As Object)
        List.Add(New [Property](Name, Value))
    End Sub
End Class

Public Class Column
    Private mName As String = ""
    Friend Tbl As Table
    Friend DefinedSize As Integer
    Public Property Type As DataTypeEnum = DataTypeEnum.adVarWChar
    Public Property ParentCatalog As Catalog
    Public Property RelatedColumn As String = ""
    Public ReadOnly Property Properties As New Properties

    Public Sub New()
        Properties.Add("AutoIncrement", False)
        Properties.Add("Nullable", False)
        Properties.Add("Jet OLEDB:Allow Zero Length", False)
    End Sub

    ''' <summary>The column's name; on a table of the file, setting it renames the column there.</summary>
    Public Property Name As String
        Get
            Return mName
        End Get
        Set(ByVal V As String)
            If Tbl IsNot Nothing AndAlso Tbl.Cat IsNot Nothing AndAlso Not String.Equals(V, mName, StringComparison.Ordinal) Then
                Tbl.Cat.Cnn.Run("ALTER TABLE " & Tables.Q(Tbl.Name) & " RENAME COLUMN " & Tables.Q(mName) & " TO " & Tables.Q(V))
            End If
            mName = V
        End Set
    End Property

    Friend ReadOnly Property IsAutoIncrement As Boolean
        Get
            Return CBool(Properties("AutoIncrement").Value)
        End Get
    End Property

    Friend ReadOnly Property IsNullable As Boolean
        Get
            Return CBool(Properties("Nullable").Value)
        End Get
    End Property
End Class

Public Class Columns
    Implements IEnumerable

    Private ReadOnly Tbl As Table
    Friend ReadOnly List As New List(Of Column)

    Friend Sub New(Optional ByVal Tbl As Table = Nothing)
        Me.Tbl = Tbl
    End Sub

    ''' <summary>A column by name or by number (from 0).</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Column
        Get
            If TypeOf Index Is String Then
                For Each C As Column In List
                    If String.Equals(C.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return C
                Next
            Else
                Dim I As Integer = CInt(Index)
                If I >= 0 AndAlso I < List.Count Then Return List(I)
            End If
            Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
        End Get
    End Property

    ''' <summary>Adds a column given by name (with its type and size) or as a Column.</summary>
    Public Sub Append(ByVal Item As Object, Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional ByVal DefinedSize As Integer = 0)
        Dim C As Column
        If TypeOf Item Is Column Then
            C = CType(Item, Column)
        Else
            C = New Column
            C.Name = CStr(Item)
            C.Type = Type
            C.DefinedSize = DefinedSize
        End If
        If Tbl IsNot Nothing AndAlso Tbl.Cat IsNot Nothing Then Throw New NotSupportedException("The stand-in adds columns to new tables only.")
        C.Tbl = Tbl
        List.Add(C)
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return List.GetEnumerator()
    End Function
End Class

Public Class Index
    Public Property Name As String = ""
    Public Property PrimaryKey As Boolean
    Public Property Unique As Boolean
    Public ReadOnly Property Columns As New Columns
End Class

Public Class Indexes
    Private ReadOnly Tbl As Table
    Friend ReadOnly List As New List(Of Index)

    Friend Sub New(ByVal Tbl As Table)
        Me.Tbl = Tbl
    End Sub

    ''' <summary>Adds the index; on a table of the file it is created there at once.</summary>
    Public Sub Append(ByVal Item As Object)
        Dim I As Index = CType(Item, Index)
        If Tbl.Cat IsNot Nothing Then Tbl.Cat.Cnn.Run(Tables.IndexSql(Tbl.Name, I))
        List.Add(I)
    End Sub
End Class

Public Class Key
    Public Property Name As String = ""
    Public Property Type As KeyTypeEnum = KeyTypeEnum.adKeyPrimary
    Public Property RelatedTable As String = ""
    Public ReadOnly Property Columns As New Columns
End Class

Public Class Keys
    Friend ReadOnly List As New List(Of Key)

    ''' <summary>Adds the key; it goes into the CREATE TABLE of a new table (see the note at the top).</summary>
    Public Sub Append(ByVal Item As Object)
        List.Add(CType(Item, Key))
    End Sub
End Class
