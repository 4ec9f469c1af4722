Option Strict Off
Option Explicit On

Imports OleDb

''' <summary>
''' Module twin of GSubs: files that import only EvroVan (or alias this module) reach these
''' routines unqualified. Row and Col are the loop variables its callers use with For Each.
''' </summary>
Public Module GlbSubs
    Public Row As DataRow
    Public Col As DataColumn

    Public Function OpenTable(ByVal Sql As String, ByRef DataTbl As DataTable, ByVal cnn As OleDbConnection) As Boolean
        Return GSubs.OpenTable(Sql, DataTbl, cnn)
    End Function

    ''' <summary>
    ''' Short name of AddBraket: Orders gives [Orders].
    ''' </summary>
    Public Function AB(ByVal S As String) As String
        Return GSubs.AddBraket(S)
    End Function

    ''' <summary>
    ''' Qualifies a field with its table: Orders, ID gives Orders.ID.
    ''' </summary>
    Public Function AddTableName(ByVal Table As String, ByVal Field As String) As String
        Return Table & "." & Field
    End Function

    Public Function AddBraket(ByVal S As String) As String
        Return GSubs.AddBraket(S)
    End Function

    Public Function FixSqlConstQ(ByVal strConst As String) As String
        Return GSubs.FixSqlConstQ(strConst)
    End Function

    Public Sub SortBW(ByRef ITAB() As Integer, ByRef ITTAB() As Integer, ByRef N As Integer, ByRef IArNum As Integer)
        GSubs.SortBW(ITAB, ITTAB, N, IArNum)
    End Sub

    Public Sub GetFileName(ByRef Folder As String, ByRef File As String, Optional ByVal Ttl As String = "Select the File to Write.", Optional ByVal Fltr As String = "Save Files (*.svv)|*.svv|All Files (*.*)|*.*")
        GSubs.GetFileName(Folder, File, Ttl, Fltr)
    End Sub
End Module
