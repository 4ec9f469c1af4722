' Stands in for ADODB (ActiveX Data Objects 2.x, msado15.dll), a Windows COM library that is not to be
' had here. Only the members the program calls: Connection (ConnectionString, Open, Close) and
' Recordset (Open on a table or "Select * From <table>", AddNew, Fields(name or number).Value, Update,
' Close), which writes rows. The work goes through the OleDb stand-in (stubs/OleDb), so a Jet
' connection string opens the same SQLite file the rest of the program uses.
Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions

' ADOX (stubs/ADOX) runs its DDL through the connection's Friend members.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ADOX")>

Public Enum CursorTypeEnum
    adOpenDynamic = 2
End Enum

Public Enum LockTypeEnum
    adLockOptimistic = 3
End Enum

Public Class Connection
    Public Property ConnectionString As String = ""
    Friend Inner As OleDb.OleDbConnection

    ''' <summary>Opens the connection on the given string, else on ConnectionString.</summary>
    Public Sub Open(Optional ByVal ConnectionString As String = "")
        If IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
        If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
        Dim Cnn As New OleDb.OleDbConnection(Me.ConnectionString)
        Cnn.Open()
        Inner = Cnn
        ' Jet writes a row without waiting for the disk; so does this connection (a row per Update
        ' would otherwise wait for a sync each).
        Run("PRAGMA synchronous = OFF")
    End Sub

    Public Sub Close()
        If Not IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        Inner.Close()
        Inner = Nothing
    End Sub

    Friend ReadOnly Property IsOpen As Boolean
        Get
            Return Inner IsNot Nothing AndAlso Inner.State = ConnectionState.Open
        End Get
    End Property

    ''' <summary>Runs one statement on the open connection (for ADOX).</summary>
    Friend Sub Run(ByVal Sql As String)
        If Not IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        Using Cmd As New OleDb.OleDbCommand(Sql, Inner)
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The column names and types of a table (or view) as the file holds them; throws when
    ''' there is no such table.</summary>
    Friend Function ColumnsOf(ByVal TableName As String) As List(Of KeyValuePair(Of String, Type))
        If Not IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        Dim L As New List(Of KeyValuePair(Of String, Type))
        Using Cmd As New OleDb.OleDbCommand("SELECT * FROM " & Bracket(TableName) & " WHERE 1=0", Inner)
            Using R As OleDb.OleDbDataReader = Cmd.ExecuteReader()
                For I As Integer = 0 To R.FieldCount - 1
                    L.Add(New KeyValuePair(Of String, Type)(R.GetName(I), R.GetFieldType(I)))
                Next
            End Using
        End Using
        Return L
    End Function

    Friend Shared Function Bracket(ByVal Name As String) As String
        Name = Name.Trim()
        If Name.StartsWith("[") AndAlso Name.EndsWith("]") Then Return Name
        Return "[" & Name & "]"
    End Function
End Class

Public Class Field
    Friend ReadOnly Name As String
    Private mValue As Object
    Friend Changed As Boolean

    Friend Sub New(ByVal Name As String)
        Me.Name = Name
    End Sub

    Public Property Value As Object
        Get
            Return mValue
        End Get
        Set(ByVal V As Object)
            mValue = V
            Changed = True
        End Set
    End Property
End Class

Public Class Fields
    Friend ReadOnly List As New List(Of Field)

    ''' <summary>A field by name or by number (from 0).</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            If TypeOf Index Is String Then
                For Each F As Field In List
                    If String.Equals(F.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return F
                Next
            Else
                Dim I As Integer = CInt(Index)
                If I >= 0 AndAlso I < List.Count Then Return List(I)
            End If
            Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
        End Get
    End Property
End Class

''' <summary>A recordset open on one table for adding rows: AddNew starts a row, Fields set its
''' values, Update writes it (the fields not set are left to the table's defaults).</summary>
Public Class Recordset
    Public ReadOnly Property Fields As New Fields
    Private Cnn As Connection
    Private TableName As String
    Private Adding As Boolean

    Private Shared ReadOnly SelectAll As New Regex("^\s*SELECT\s+\*\s+FROM\s+(\[[^\]]+\]|[^\s\[\];]+)\s*;?\s*$", RegexOptions.IgnoreCase)

    ''' <summary>Source is a table name or "Select * From table"; ActiveConnection an open Connection.</summary>
    Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum)
        If Cnn IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
        Dim C As Connection = TryCast(ActiveConnection, Connection)
        If C Is Nothing OrElse Not C.IsOpen Then Throw New InvalidOperationException("The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
        Dim Src As String = CStr(Source).Trim()
        Dim M As Match = SelectAll.Match(Src)
        If M.Success Then
            Src = M.Groups(1).Value
        ElseIf Src.StartsWith("SELECT ", StringComparison.OrdinalIgnoreCase) Then
            Throw New NotSupportedException("The stand-in opens a recordset on one table or ""Select * From <table>"" only.")
        End If
        Fields.List.Clear()
        For Each Col As KeyValuePair(Of String, Type) In C.ColumnsOf(Src)
            Fields.List.Add(New Field(Col.Key))
        Next
        TableName = Connection.Bracket(Src)
        Cnn = C
        Adding = False
    End Sub

    ''' <summary>Starts a new row; a row still being added is written first, as ADO does.</summary>
    Public Sub AddNew()
        If Cnn Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        If Adding Then Update()
        For Each F As Field In Fields.List
            F.Value = Nothing
            F.Changed = False
        Next
        Adding = True
    End Sub

    ''' <summary>Writes the row being added: an INSERT of the fields that were set.</summary>
    Public Sub Update()
        If Cnn Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        If Not Adding Then Return
        Dim Names As New List(Of String)
        Dim Marks As New List(Of String)
        Using Cmd As New OleDb.OleDbCommand("", Cnn.Inner)
            For Each F As Field In Fields.List
                If F.Changed Then
                    Names.Add(Connection.Bracket(F.Name))
                    Marks.Add("?")
                    Cmd.Parameters.AddWithValue("@p" & Names.Count, If(F.Value, DBNull.Value))
                End If
            Next
            If Names.Count = 0 Then
                Cmd.CommandText = "INSERT INTO " & TableName & " DEFAULT VALUES"
            Else
                Cmd.CommandText = "INSERT INTO " & TableName & " (" & String.Join(", ", Names) & ") VALUES (" & String.Join(", ", Marks) & ")"
            End If
            Cmd.ExecuteNonQuery()
        End Using
        Adding = False
    End Sub

    Public Sub Close()
        If Cnn Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        If Adding Then Throw New InvalidOperationException("Operation is not allowed in this context.")
        Cnn = Nothing
        Fields.List.Clear()
    End Sub
End Class
