' Stand-in for System.Data.SqlClient (SqlConnection, SqlCommand, SqlParameter) as RSCode, MDA and
' MDACreator use it for SQL Server. It works on the same SQLite files as the OleDb stand-in's SQLOLEDB
' path (one file per database in the folder named by REFSCHED_SQLSERVER_DIR; see stubs/OleDb/OleDb.vb).
Option Strict Off
Imports OleDb

Namespace SqlClient

    Public Class SqlConnection
        Inherits OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString)
        End Sub
    End Class

    Public Class SqlCommand
        Inherits OleDbCommand

        Public Sub New()
            mParams = New SqlParameterCollection()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection)
            MyBase.New(cmdText, connection)
            mParams = New SqlParameterCollection()
        End Sub

        Public Shadows ReadOnly Property Parameters As SqlParameterCollection
            Get
                Return CType(mParams, SqlParameterCollection)
            End Get
        End Property
    End Class

    Public Class SqlParameter
        Inherits OleDbParameter

        Public Sub New(ByVal name As String, ByVal value As Object)
            MyBase.New(name, value)
        End Sub

        Public Property SqlDbType As SqlDbType
    End Class

    Public Class SqlParameterCollection
        Inherits OleDbParameterCollection

        Public Shadows Function Add(ByVal parameterName As String, ByVal sqlDbType As SqlDbType, ByVal size As Integer) As SqlParameter
            Dim p As New SqlParameter(parameterName, Nothing) With {.SqlDbType = sqlDbType, .Size = size}
            MyBase.Add(p)
            Return p
        End Function

        Public Shadows Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlParameter
            Dim p As New SqlParameter(parameterName, value)
            MyBase.Add(p)
            Return p
        End Function
    End Class

End Namespace
