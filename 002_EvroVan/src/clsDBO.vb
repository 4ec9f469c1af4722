' Wraps one OLE DB connection to an Access, SQL Server, Excel or Oracle source and runs queries
' over it. A caller hands a clsDBAccessInfo to CheckOpen, which stores it in DBI, builds strCnn
' through CreateConnectionString (and GetExcelCnnString for type 3), and opens cnn only when the
' string changed or nothing is open. The query helpers all use that shared cnn, so CheckOpen or
' OpenDB must succeed first. Most of them show a message box and return a default on failure;
' GetDS instead lets the exception reach its caller. SqlFormatDate and SqlInt2String build SQL
' text whose form depends on whether DBI marks the source as SQL Server.
Option Strict Off
Option Explicit On

Imports OleDb
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Public Class clsDbo
    ''' <summary>
    ''' The single connection used by every query method; OpenDB replaces it with a new object and
    ''' CloseDB closes it.
    ''' </summary>
    Public cnn As OleDbConnection
    Public cmd As OleDbCommand
    ''' <summary>
    ''' CloseDB closes only the reader held here, so a reader returned by GenGetReader and kept
    ''' elsewhere must be closed by its caller.
    ''' </summary>
    Public Dr As OleDbDataReader
    Public Dr2 As OleDbDataReader
    Public Adt As OleDbDataAdapter
    Public Ds As DataSet
    Public Dv As DataView
    Public DT As DataTable
    Public Drow As DataRow
    Public strLoc As String
    Public DbName As String
    Public strCnn As String
    ''' <summary>
    ''' Set only by OpenDB and CloseDB; CheckOpen reads it to decide whether a reopen is needed.
    ''' </summary>
    Public bDBOpen As Boolean = False
    Public bAccessDatabase As Boolean = False
    ''' <summary>
    ''' Assigned by CheckOpen and read by the connection-string builders and IsDBSqlServer.
    ''' </summary>
    Public DBI As clsDBAccessInfo

    ''' <summary>
    ''' Rebuilds strCnn from DBI and returns it; an empty result means no usable string, which
    ''' CheckOpen treats as failure.
    ''' </summary>
    Public Function CreateConnectionString() As String
        strCnn = ""
        Try
            If DBI.IDatabaseType = 1 Then ' Access
                strCnn = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & DBI.strDbFile & ";"

            ElseIf DBI.IDatabaseType = 2 Then ' Sql Server
                ' Type 1 uses Windows authentication; any other value puts the user name and
                ' password from DBI into the string.
                If DBI.IAuthType = 1 Then
                    strCnn = "Provider=SQLOLEDB;" & "Server=" & DBI.strServer & ";" & _
                        "database=" & DBI.strDatabase & ";Integrated Security=SSPI;"
                Else
                    strCnn = "Provider=SQLOLEDB;" & "Server=" & DBI.strServer & ";" & _
                        "uid=" & DBI.strUsername & ";pwd=" & DBI.strPassword & ";database=" & DBI.strDatabase

                End If
            ElseIf DBI.IDatabaseType = 3 Then ' Excel
                strCnn = GetExcelCnnString()
            ElseIf DBI.IDatabaseType = 4 Then ' Oracle

                strCnn = "Provider=MSDAORA;Data Source=" & DBI.strServer & ";User Id=" & DBI.strUsername & ";Password=" & DBI.strPassword & "; "


            ElseIf DBI.IDatabaseType = 5 Then
            End If
            ' Type 5 and any unlisted type leave strCnn empty.
            Return strCnn

        Catch
            ' DBI.strDatabase is shown even for Excel or Access sources, where it may not be the
            ' field that was used.
            MessageBox.Show("Problem creating Connection String for Database: " & DBI.strDatabase)
            strCnn = ""
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when the file is missing or its extension is not .xls or .xlsx, and
    ''' CreateConnectionString then stores that empty string.
    ''' </summary>
    Public Function GetExcelCnnString() As String
        Dim ExcelFile As String
        ExcelFile = DBI.strExcelFile
        If Not File.Exists(ExcelFile) Then
            MessageBox.Show("Excel File: " & vbCrLf & vbCrLf & ExcelFile & vbCrLf & vbCrLf & " was not found.", "Data Source File not found.", MessageBoxButtons.OK)
            Return ""
        End If

        ' The test ignores case, so "Sales.XLSX" passes; for "Sales.csv" the last four characters,
        ' ".csv", are shown.
        If Not (ExcelFile.ToLower.EndsWith(".xls") Or (ExcelFile.ToLower.EndsWith(".xlsx"))) Then
            MessageBox.Show("File extension is: " & ExcelFile.Substring(ExcelFile.Length - 4) & vbCrLf & "Expected .xls or .xlsx", "Unexpected File Extension.", MessageBoxButtons.OK)
            Return ""
        End If

        ' .xlsx goes to the ACE 12.0 provider and .xls to Jet 4.0, both with HDR=YES so the first
        ' row is read as column names.
        If ExcelFile.ToLower.EndsWith(".xlsx") Then
            strCnn = "Provider=Microsoft.ACE.OLEDB.12.0;" & "Data Source=" & ExcelFile & ";" & _
                "Extended Properties=""" & "Excel 12.0;HDR=YES;" & """"
        Else
            ' Excel 8.0 is for 2003
            strCnn = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & ExcelFile & ";" & _
                "Extended Properties=""" & "Excel 8.0;HDR=YES;" & """"
        End If
        Return strCnn
    End Function

    ''' <summary>
    ''' Opens the workbook in a new Excel instance and writes the first worksheet's name into the
    ''' ByRef argument; on failure the argument keeps the file path.
    ''' </summary>
    Public Sub GetWorkBookName(ByRef ExcelFile As String)
        Dim xlApp As Excel.Application = Nothing
        Dim xlWkBk As Excel.Workbook
        Dim xlWkSs As Excel.Worksheet
        Dim Path As String

        Try
            xlApp = New Excel.Application
            xlApp.Workbooks.Open(ExcelFile)

            xlWkBk = xlApp.Workbooks.Item(1)
            xlWkSs = xlWkBk.Worksheets(1)
            Path = xlWkSs.Name
            ' The first sheet's name is handed back in place of the file name.
            ExcelFile = Path
            xlWkSs = Nothing
            xlWkBk = Nothing

            ' Excel is quit and references dropped before the forced collection, so the COM
            ' wrappers can be released and the Excel process does not linger.
            xlApp.Quit()
            xlApp = Nothing
            System.GC.Collect()
            Exit Sub
        Catch ex As Exception
            ' Quit here too, so an exception after the instance starts does not leave Excel
            ' running.
            If xlApp IsNot Nothing Then xlApp.Quit()
            MessageBox.Show("Unable to find Excel WorkSheet Name." & vbCrLf & ex.Message, "WorkSheet Name.", MessageBoxButtons.OK)
            Exit Sub
        End Try
    End Sub  ' Get WorkSheet Name

    ''' <summary>
    ''' Returns True when the source is usable, whether it was already open with the same string or
    ''' has just been opened.
    ''' </summary>
    Public Function CheckOpen(ByVal DBII As clsDBAccessInfo) As Boolean
        Dim strCC As String
        Try
            DBI = DBII
            ' The previous string is kept so a call with unchanged settings on an open connection
            ' skips the reopen.
            strCC = strCnn
            If DBI Is Nothing Then Return False
            CreateConnectionString()


            If strCnn.Length = 0 Then Return False
            If strCC <> strCnn Or Not bDBOpen Then
                If bDBOpen Then CloseDB()

                If OpenDB() Then Return True


                ' Above failed. If Excel and ends with xls, try the xlsx provider
                If DBI.IDatabaseType = 3 And DBI.strExcelFile.ToLower.EndsWith(".xls") Then
                    ' This ACE string stays in strCnn, so the next CheckOpen rebuilds the Jet
                    ' string, sees a difference and reopens, trying Jet first again.
                    strCnn = "Provider=Microsoft.ACE.OLEDB.12.0;" & "Data Source=" & DBI.strExcelFile & ";" & _
                        "Extended Properties=""" & "Excel 12.0;HDR=YES;" & """"
                    If OpenDB() Then Return True  ' Try again with xlsx
                End If

                Return False
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A new connection is created on each call without closing the old one; CheckOpen calls
    ''' CloseDB first when one is open.
    ''' </summary>
    Public Function OpenDB() As Boolean
        cnn = New OleDbConnection()

        cnn.ConnectionString = strCnn
        Try
            cnn.Open()

            bDBOpen = True
        Catch Ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show("Unable to Open Database." & vbCrLf & vbCrLf & "Exception Message: " & Ex.Message, "Database Open Exception")
            bDBOpen = False
        End Try
        Return bDBOpen
    End Function

    ''' <summary>
    ''' Reader and command are disposed before the connection, and the flag is cleared even when cnn
    ''' is Nothing.
    ''' </summary>
    Public Sub CloseDB()
        If Not (Dr Is Nothing) Then
            Dr.Close()
            Dr.Dispose()
        End If

        If Not (cmd Is Nothing) Then
            cmd.Dispose()
        End If

        If Not (cnn Is Nothing) Then
            cnn.Close()
            cnn.Dispose()
        End If
        bDBOpen = False
    End Sub

    ''' <summary>
    ''' Returns the affected-row count; on error the function variable is never assigned, so the
    ''' result is 0.
    ''' </summary>
    Public Function GenNonQuerySql(ByVal Sql As String) As Integer
        cmd = New OleDbCommand(Sql, cnn)
        cmd.CommandText = Sql
        Try
            GenNonQuerySql = cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return GenNonQuerySql
        Catch Ex As Exception
            MessageBox.Show("Error in sql command: " & Ex.Message, "Sql Error.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Function
    ''' <summary>
    ''' Returns Nothing when the command fails.
    ''' </summary>
    Public Function GenGetReader(ByVal Sql As String) As OleDbDataReader
        GenGetReader = Nothing
        cmd = New OleDbCommand(Sql, cnn)
        Try
            GenGetReader = cmd.ExecuteReader()
            cmd.Dispose()
            Return GenGetReader
        Catch Ex As Exception
            MessageBox.Show("Error in sql command: " & Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Has no error handling, which lets GetSSDatabaseTablesViews detect a failed query and switch
    ''' to its fallback.
    ''' </summary>
    Public Function GetDS(ByVal strQry As String, ByVal setName As String) As DataSet
        Dim dbAdapter As OleDbDataAdapter
        Dim ds As DataSet

        dbAdapter = New OleDbDataAdapter(strQry, cnn)
        ds = New DataSet
        dbAdapter.Fill(ds, setName)    ' Fill the dataset and name the table setName
        Return ds

    End Function

    ''' <summary>
    ''' Returns the first table filled, an empty table after an error, or Nothing if Fill added no
    ''' table.
    ''' </summary>
    Public Function GetTab(ByVal strQry As String, ByVal setName As String) As DataTable
        Dim dbAdapter As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As DataTable = Nothing

        dbAdapter = New OleDbDataAdapter(strQry, cnn)
        ds = New DataSet
        Try
            dbAdapter.Fill(ds, setName)    ' Fill the dataset and name the table setName
            If ds.Tables.Count > 0 Then
                dt = ds.Tables(0)

            End If

        Catch e As Exception
            MessageBox.Show("Problem with Sql: " & e.Message)
            dt = New DataTable
        End Try
        ds.Dispose()
        dbAdapter.Dispose()
        Return dt
    End Function

    ''' <summary>
    ''' With Option Strict Off the scalar is converted implicitly: a query with no rows gives
    ''' Nothing, which becomes 0, while DBNull fails the conversion and is reported like any SQL
    ''' error, also returning 0.
    ''' </summary>
    Public Function GetScalerInt(ByVal strQry As String) As Integer
        cmd = New OleDbCommand(strQry, cnn)
        Try
            GetScalerInt = cmd.ExecuteScalar()
            cmd.Dispose()
            Return GetScalerInt
        Catch Ex As Exception
            MessageBox.Show("Error in sql command: " & Ex.Message, "Sql Error.", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Fills dt with one TABLE_NAME column listing SQL Server tables, views or both.
    ''' </summary>
    Public Function GetSSDatabaseTablesViews(ByRef dt As DataTable, ByVal ITablesViews As Integer) As Boolean
        Try
            ' ITablesViews: 1 = Tables, 2 = Views, otherwise Tables and Views

            Dim strQry As String = ""
            If ITablesViews = 1 Then
                strQry = "SELECT '['+TABLE_SCHEMA+'].['+TABLE_NAME+']' as TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' order by TABLE_NAME"
            ElseIf ITablesViews = 2 Then
                strQry = "SELECT '['+TABLE_SCHEMA+'].['+TABLE_NAME+']' as TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'VIEW' order by TABLE_NAME"
            Else
                strQry = "SELECT '['+TABLE_SCHEMA+'].['+TABLE_NAME+']' as TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' or TABLE_TYPE='VIEW' order by TABLE_NAME"
            End If

            Try
                ' Names come back bracketed, so schema dbo and table Orders give "[dbo].[Orders]".
                dt = GetDS(strQry, "UserTables").Tables(0)
            Catch
                If ITablesViews = 1 Then
                    strQry = "select Name as TABLE_NAME from dbo.sysobjects where xtype='u' order by TABLE_NAME"
                ElseIf ITablesViews = 2 Then
                    strQry = "select Name as TABLE_NAME from dbo.sysobjects where xtype='V' order by TABLE_NAME"
                Else
                    strQry = "select Name as TABLE_NAME from dbo.sysobjects where xtype='U' or xtype='V' order by TABLE_NAME"
                End If
                ' The fallback gives bare names and cannot throw, because GetTab catches its own
                ' errors, so the method still returns True with an empty table when this fails
                ' too.
                dt = GetTab(strQry, "UserTables")
            End Try

            Return True

        Catch ex As Exception
            MessageBox.Show("Problem loading Table List: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only type 2 counts as SQL Server; Access, Excel and Oracle all take the other branch in the
    ''' SQL builders.
    ''' </summary>
    Public Function IsDBSqlServer() As Boolean
        If Me.DBI.IDatabaseType = 2 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Only format 1 is handled; any other value returns "". For a non-SQL-Server source, field
    ''' OrderDate gives "Format$(OrderDate,'mm/dd/yyyy')".
    ''' </summary>
    Public Function SqlFormatDate(ByVal fld As String, ByVal IFormat As Integer) As String
        SqlFormatDate = "" ' mm/dd/yyy
        Select Case IFormat
            Case 1
                If IsDBSqlServer() Then
                    SqlFormatDate = "DATE_FORMAT(" & fld & ",'%m-%d-%Y')"
                Else
                    SqlFormatDate = "Format$(" & fld & ",'mm/dd/yyyy')"
                End If
            Case Else
        End Select
    End Function

    Public Function SqlInt2String(ByVal fld As String) As String
        SqlInt2String = ""
        If Me.IsDBSqlServer() Then
            ' Eleven characters fit the longest Integer text, "-2147483648".
            SqlInt2String = "LTrim(Cast(" & fld & " as varchar(11)))"
        Else
            SqlInt2String = "LTrim(CStr(" & fld & "))"

        End If
    End Function


End Class

''' <summary>
''' Holds plain values with no behavior; nothing here keeps ParentIndex and ParentNode consistent,
''' so callers must set both.
''' </summary>
Public Class clsPNode
    Public Level As Integer
    Public Leaf As Boolean
    Public Ele As Integer
    Public IExpanded As Boolean
    Public ParentIndex As Integer
    Public ParentNode As TreeNode
End Class
