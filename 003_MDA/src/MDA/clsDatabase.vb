' Wraps one MDA database, either an Access file or a SQL Server database as chosen by
' DBI.IDatabaseType, and owns the connection Cnn that the dimension, numbers and calculations
' table objects use through the Gen* and GetTab helpers. Create makes the database, connects,
' writes the Dimensions table and then has each table object create its own table. Open expects
' Connect to have run, reads the Dimensions rows and builds the same objects over the existing
' tables. DbExists and GetSSDatabasesTable replace Cnn with a master or server connection and
' close it, so Connect must come after them.
Option Strict Off
Imports EvroVan.GSubs

Imports OleDb

Namespace MDA
Public Class clsDatabase

  ''' <summary>
  ''' DimTit is declared with upper bound MaxDim + 1, so titles fill slots 1 to 8; Create and Open
  ''' never use slot 0.
  ''' </summary>
  Const MaxDim As Integer = 7
  ''' <summary>
  ''' Shared by every Gen* helper, TableExists, ColumnExists, GetDS and GetTab; Connect, DbExists
  ''' and GetSSDatabasesTable each assign a new connection object to it.
  ''' </summary>
  Public Cnn As OleDb.OleDbConnection
  Public Cmd As OleDb.OleDbCommand
  Public Dr As OleDb.OleDbDataReader
  Public DBI As New EvroVan.clsDBAccessInfo
  Public NDim As Integer
  Public DimTit(MaxDim + 1) As String
  Public DimTables() As clsDimTable
  Public NumTable As clsNumbersTable
  Public CalcTables As clsCalculationsTables
  Public bOpen As Boolean = False
  Public fShwStat As frmShwStat
  ''' <summary>
  ''' Read only by LoadStatusForm to work out IDBSize, so it must be set before the status form is
  ''' first created.
  ''' </summary>
  Public NOutRecs As Integer
  Public IDBSize As Integer
  Public NElmt(MaxDim) As Integer


  Public Sub New(ByVal IDBTypeAccessSqlI As Integer, ByVal DatabaseNameI As String)
    DBI.strDbFile = DatabaseNameI
    DBI.IDatabaseType = IDBTypeAccessSqlI
  End Sub

  Public Sub New(ByVal DBI As EvroVan.clsDBAccessInfo)
    DBI.CopyTo(Me.DBI)
  End Sub

  Public ReadOnly Property DatabaseName() As String
    Get
      If DBI.IDatabaseType = eDatabaseType.Access Then
        DatabaseName = DBI.strDbFile
      Else
        DatabaseName = DBI.strDatabase
      End If
    End Get
  End Property

  ''' <summary>
  ''' Uses Jet for Access, or SQLOLEDB with either SSPI or a user id and password for SQL Server,
  ''' and opens the result into Cnn; any failure shows a message naming DatabaseName and returns
  ''' False.
  ''' </summary>
  Public Function Connect() As Boolean

    Dim CnnStr As String = ""
    Try
      'Modification to enable access to Sql Server databases
      If DBI.IDatabaseType = eDatabaseType.Access Then
        CnnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBI.strDbFile & ";"
      Else    'If Sql Server
        If DBI.IAuthType = eSqlServerAuthorization.WindowsAuth Then   'Windows Authentication
          CnnStr = "Provider=SQLOLEDB;Server=" & DBI.strServer & ";database=" & DBI.strDatabase & ";Integrated Security=SSPI;"
        Else                                       'Sql Server Authentication
          CnnStr = "Provider=SQLOLEDB;Server=" & DBI.strServer & ";uid=" & DBI.strUsername _
                    & ";pwd=" & DBI.strPassword & ";database=" & DBI.strDatabase
        End If
      End If

      Cnn = New OleDb.OleDbConnection(CnnStr)
      Cnn.Open()
      Connect = True
    Catch
      MessageBox.Show("Error opening/connecting with Database: " & DatabaseName)
      Return False
    End Try
  End Function


  ''' <summary>
  ''' For Access the name goes through AddExt with ".mdb" before FileExists is checked; for SQL
  ''' Server a master connection looks the name up in sys.databases, with apostrophes doubled inside
  ''' the literal.
  ''' </summary>
  Public Function DbExists() As Boolean
    ' returns if Database Exists
    'Modified to allow checks of SqlServer databases


    If DBI.IDatabaseType = eDatabaseType.Access Then
      AddExt(DBI.strDbFile, ".mdb", 1)
      DbExists = FileExists(DBI.strDbFile)
    Else 'Sql Server Database - Check to see if database exists, First Open 'Master Database to check.'
      'Modification to enable access to Sql server databases
      Dim CnnStr As String
      Dim CmdStr As String
      If DBI.IAuthType = eSqlServerAuthorization.WindowsAuth Then   'Windows Authentication
        CnnStr = "Provider=SQLOLEDB;Server=" & DBI.strServer & ";Initial Catalog=master;Integrated Security=SSPI;"
      Else                                       'Sql Server Authentication
        CnnStr = "Provider=SQLOLEDB;Server=" & DBI.strServer & ";uid=" & DBI.strUsername _
                  & ";pwd=" & DBI.strPassword & ";database=master"
      End If

      ' Cnn is opened on master here and closed afterwards, so Connect must be called again before
      ' the target database is used.
      Try
        Cnn = New OleDb.OleDbConnection(CnnStr)
        Cnn.Open()
        CmdStr = "select * from sys.databases where name = '" & Replace(DBI.strDatabase, "'", "''") & "' "
        Dr = GenGetReader(CmdStr)
        ' If GenGetReader failed it returns Nothing, HasRows then throws, and the Catch reports
        ' False.
        DbExists = Dr.HasRows
        Dr.Close()
      Catch
        Return False
      Finally
        If Cnn IsNot Nothing Then Cnn.Close()
      End Try
    End If

  End Function


  ''' <summary>
  ''' ADOX Catalog.Create with the Jet provider makes an empty file at DatabaseName, and the
  ''' catalog's own connection is then closed; Create calls Connect right after this.
  ''' </summary>
  Private Function CreateAccessDatabase() As Boolean
    'Creates a new Access Database
    Dim Text1 As New ADODB.Connection
    Dim Rs As New ADODB.Recordset
    Dim Rs2 As New ADODB.Recordset
    Dim m_ConnStr As String
    Dim Cat As New ADOX.Catalog()
    m_ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseName & ";"
    Try
      Cat.Create(m_ConnStr)
      Cat.ActiveConnection.Close()

    Catch ex As Exception
      MessageBox.Show("Problem Creating Database: " & DatabaseName & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Try another database name.")
      Return False
    End Try
    Return True

  End Function


  ''' <summary>
  ''' Counts databases with this name through SqlClient on master. If that check fails, the user
  ''' answers Yes (treat as existing), No (treat as new) or Cancel (return False). An existing
  ''' database is kept and, once confirmed, emptied through DeleteAllSSUserTables. A new one is made
  ''' with CREATE DATABASE, with any ] in the name doubled.
  ''' </summary>
  Public Function CreateSSDatabase(ByVal DBI As EvroVan.clsDBAccessInfo, ByVal DatabaseName As String) As Boolean
    'Creates a new Sql Server Database
    Dim CnnS As String
    Dim CmdS As String

    Dim OldDBExists As Integer      'Changed from NewDBExists with code modification on 2/26/14
    Dim SSCnn As SqlClient.SqlConnection = Nothing

    Dim CmdMsg As MsgBoxResult      '?????? Variables being used for different purposes (I don't like this even though its allowed in VB.NET)
    Try
      If DBI.IAuthType = eSqlServerAuthorization.WindowsAuth Then   'Windows Authentication
        CnnS = "Server=" & DBI.strServer & ";Initial Catalog=master;Integrated Security=SSPI;"
      Else                                       'Sql Server Authentication
        CnnS = "Server=" & DBI.strServer & ";uid=" & DBI.strUsername _
                  & ";pwd=" & DBI.strPassword & ";database=master"
      End If
      SSCnn = New SqlClient.SqlConnection(CnnS)
      SSCnn.Open()
      CmdS = "USE master " & "SELECT Count(*) FROM sys.databases WHERE [name]='" & Replace(DatabaseName, "'", "''") & "'"
      OldDBExists = New SqlClient.SqlCommand(CmdS, SSCnn).ExecuteScalar()
    Catch ex As Exception
      CmdMsg = MsgBox("There was a problem checking for the old database: " & DatabaseName & vbCrLf & vbCrLf _
                      & ex.Message & vbCrLf & vbCrLf & "Does the Database already Exist?", _
                      MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Problem checking if Database Exists.")
      If CmdMsg = MsgBoxResult.Yes Then
        OldDBExists = 1
      ElseIf CmdMsg = MsgBoxResult.No Then
        OldDBExists = 0
      Else
        If SSCnn IsNot Nothing Then SSCnn.Dispose()
        Return False
      End If
    End Try
    ' Ask if OK to overwrite
    If OldDBExists > 0 Then
      If SSCnn IsNot Nothing Then SSCnn.Dispose()
      CmdMsg = MsgBox(DatabaseName & " already exists." & vbCrLf & vbCrLf & "Replace all Tables?", _
                      MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Replace all Tables in Sql Server Database?")
      If CmdMsg = MsgBoxResult.No Or CmdMsg = MsgBoxResult.Cancel Then
        Return False
      Else
        Try
          ' DeleteAllSSUserTables opens its own connection from Me.DBI, not from the DBI argument.
          DeleteAllSSUserTables()
          Return True
        Catch ex As Exception
          MsgBox("There was a problem deleting the old database: " & DatabaseName & vbCrLf & vbCrLf _
                          & ex.Message & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information, _
                          "Database Overwrite Problem.")
          Return False
        End Try
      End If
    Else
      Try
        CmdS = "CREATE DATABASE [" & Replace(DatabaseName, "]", "]]") & "]"
        Dim SSCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(CmdS, SSCnn)
        SSCmd.ExecuteNonQuery()
        Return True
      Catch ex As Exception
        MessageBox.Show(ex.ToString)
        Return False
      Finally
        If SSCnn IsNot Nothing Then SSCnn.Dispose()
      End Try
    End If
  End Function

  ' Deletes all Sql Server user tables
  Public Sub DeleteAllSSUserTables()
    ' Uses a separate clsDbo connection and drops each user table named in the first column of
    ' SSDBTable; Cnn is not touched.
    Dim SSDBTable As System.Data.DataTable = Nothing
    Dim DeleteSql As String
    Dim DBO As New EvroVan.clsDbo
    DBO.CheckOpen(Me.DBI)

    DBO.GetSSDatabaseTablesViews(SSDBTable, EvroVan.eUserTypes.User)
    For Each Rw As DataRow In SSDBTable.Rows
      DeleteSql = "Drop Table " & Rw(0).ToString
      DBO.GenNonQuerySql(DeleteSql)
    Next
    DBO.CloseDB()

  End Sub


  'Gets a List of Sql Server databases in datatable and puts in dt.
  Public Function GetSSDatabasesTable(ByRef dt As DataTable) As Boolean
    'Returns error if open not connected.
    Dim CmdStr As String
    Dim CnnStr As String

    ' Connects at server level with no database named; Cnn is closed and disposed in Finally, so
    ' Connect is needed before the target database is used.
    If Me.DBI.IAuthType = eSqlServerAuthorization.WindowsAuth Then
      CnnStr = "Provider=SQLOLEDB;Server=" & DBI.strServer & ";Integrated Security=SSPI;"
    Else                                       'Sql Server Authentication
      CnnStr = "Provider=SQLOLEDB;Server=" & DBI.strServer & ";uid=" & DBI.strUsername _
                & ";pwd=" & DBI.strPassword & ";"

    End If

    Try
      Cnn = New OleDb.OleDbConnection(CnnStr)
      Cnn.Open()
      CmdStr = "select * from sys.databases "
      ' Keeps only dbid above 4, which leaves out SQL Server's built-in system databases.
      CmdStr = "SELECT [name] FROM master.dbo.sysdatabases WHERE dbid > 4 order by [name]"

      dt = Me.GetTab(CmdStr, "Dbs")


      Return True
    Catch
      Return False
    Finally
      Cnn.Close()
      Cnn.Dispose()
    End Try

  End Function


  ''' <summary>
  ''' Only code 1 is mapped; any other code shows a message and returns "?".
  ''' </summary>
  Public Function DataType(ByVal IDataType As Integer) As String
    'Translates the MDA Data type (Integer) into a database column type (String)

    If DBI.IDatabaseType = eDatabaseType.Access Then
      Select Case IDataType
        Case 1
          DataType = "Text"
        Case Else
          MessageBox.Show("Bad Data Type")
          DataType = "?"
      End Select

    Else   'Case when SQL Server is chosen.
      Select Case IDataType
        Case 1
          DataType = "Varchar"
        Case Else
          MessageBox.Show("Bad Data Type")
          DataType = "?"
      End Select

    End If
  End Function

  ''' <summary>
  ''' The arrays are 1-based: DimTit(1..NDim), NAtr(1..NDim) and AtributesColumns(I, 1..NAtr(I)).
  ''' For example NDim = 2 with titles Region and Year writes two Dimensions rows, builds
  ''' DimTables(1) and (2), and makes a Numbers table with Region_ID and Year_ID columns.
  ''' </summary>
  Public Function Create(ByVal NDim As Integer, ByVal DimTit() As String, _
                         ByVal NAtr() As Integer, ByVal AtributesColumns(,) As String) As Boolean
    'This creates a new database including new Dimensions table.
    Dim I, J As Integer
    Dim Atrs() As String

    ' The parameter hides the field, which callers read after a Create (NumTable.Insert(.., DB2.NDim, ..)).
    Me.NDim = NDim
    ReDim DimTables(NDim)

    Dim sdResult As DialogResult

    ' Only Access files are checked here; for SQL Server the overwrite prompt is inside
    ' CreateSSDatabase.
    If DBI.IDatabaseType = eDatabaseType.Access AndAlso DbExists() Then    'Asks if the database currently exists and if the user
      'wants to replace it (Does nothing if it doesn't exist).
      sdResult = MessageBox.Show("Database Already Exists." & vbCrLf & vbCrLf & "Do you want to overwrite the database?", _
                                 "Database Already Exists.", MessageBoxButtons.YesNo)

      If sdResult = Windows.Forms.DialogResult.No Then
        Return False
      ElseIf Not DBDelete() Then
        MessageBox.Show("There was a problem deleting Database:" & DatabaseName & vbCrLf & vbCrLf & _
                        "Folder may be protected.  Please try a different folder and/or database name.", "Database Deletion problem.")
        Return False
      End If
    End If

    UpdateStatusText("Create Database...", 1)
    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    If DBI.IDatabaseType = eDatabaseType.Access Then
      If CreateAccessDatabase() = False Then
        Return False
      End If
    ElseIf CreateSSDatabase(DBI, DatabaseName) = False Then     'Passed DBI to this function
      Return False
    End If

    ' Every table below is created through Cnn, so the new database must be connected first.
    If Not Me.Connect Then
      Return False
    End If
    'Create Dimension Table

    Dim Sql As String = "CREATE TABLE [Dimensions] ([Value] " _
      & DataType(EvroVan.ePropertyTypes.eString) & "(50))"
    ' Titles go in order 1 to NDim, and Open numbers them in the order the rows are read back.
    GenNonQuerySql(Sql)
    For I = 1 To NDim
      Sql = "INSERT INTO [Dimensions] VALUES ('" & Replace(DimTit(I), "'", "''") & "')"
      GenNonQuerySql(Sql)
    Next
    For I = 1 To NDim
      DimTables(I) = New clsDimTable(Me, DimTit(I))
      ReDim Atrs(NAtr(I))
      For J = 1 To NAtr(I)
        Atrs(J) = AtributesColumns(I, J)
      Next
      DimTables(I).Create(NAtr(I), Atrs)
    Next
    NumTable = New clsNumbersTable(Me)
    NumTable.Create(DimTit, NDim)
    CalcTables = New clsCalculationsTables(Me)
    CalcTables.Create()

    Cursor.Current = Windows.Forms.Cursors.Default
    Return True
  End Function


  ''' <summary>
  ''' Clamps ICnt to NCnt and computes tenths of a percent as an Integer. For example ICnt 1 of NCnt
  ''' 3 gives 333, so R = 33.3, and the scroll bar gets the converted whole value 33. With NCnt = 0,
  ''' R stays 0. DoEvents lets the form repaint, and the form's INTERUPT flag is returned.
  ''' </summary>
  Function UpdateStatusForm(ByVal ICnt As Integer, ByVal NCnt As Integer) As Boolean
    ' Updates the progress bar
    Dim I As Integer
    Dim R As Double
    If ICnt > NCnt Then ICnt = NCnt
    If NCnt > 0 Then I = CSng(ICnt) / NCnt * 1000
    R = I / 10
    If fShwStat Is Nothing Then LoadStatusForm()
    fShwStat.HScroll1.Value = R
    fShwStat.lblNumCopied.Text = ICnt.ToString
    fShwStat.lblPercentComplete.Text = R.ToString
    fShwStat.Refresh()
    Application.DoEvents()

    Return fShwStat.INTERUPT
  End Function

  Sub UpdateStatusText(ByVal sTxt As String, ByVal NCnt As Integer)
    Try
      ' Any error, such as a missing lblStatus item, is swallowed.
      If fShwStat Is Nothing Then LoadStatusForm()
      fShwStat.SS.Items.Item("lblStatus").Text = sTxt
      fShwStat.lblNumRecs.Text = NCnt.ToString
      fShwStat.Show()
    Catch ex As Exception
    End Try

  End Sub

  Sub LoadStatusForm()
    fShwStat = New frmShwStat
    ' Integer division: NOutRecs = 50000 gives 50000 * 8 \ 1000 + 176 = 576, shown as 576k.
    IDBSize = NOutRecs * 8 \ 1000 + 176
    fShwStat.lblDiskSpace.Text = IDBSize & "k"
    fShwStat.lblNumRecs.Text = 1

  End Sub

  ''' <summary>
  ''' Expects fShwStat to exist; resetting it to Nothing makes the next status call build a new
  ''' form.
  ''' </summary>
  Sub CloseStatusForm()
    fShwStat.HScroll1.Value = 100
    fShwStat.Close()
    fShwStat.Dispose()  'This effectively destroys the instance of the form so that memory can be released.
    fShwStat = Nothing
  End Sub

  ''' <summary>
  ''' TableExists leaves its reader over the Dimensions table in Dr, and the loop reads the titles
  ''' from it, numbering them from 1. A reserved title ends the open with False; otherwise the table
  ''' objects are built and bOpen is set.
  ''' </summary>
  Public Function Open() As Boolean
    'Open an existing Database and read the Dimensions Table.
    Dim I As Integer
    If Not TableExists("Dimensions") Then
      MsgBox("Database is not an MDA Database: " & vbCrLf & vbCrLf & DatabaseName & vbCrLf & vbCrLf & "Missing Dimensions Table", MsgBoxStyle.Information, "Problem with Database.")
      Open = False
    Else
      NDim = 0
      Do While Dr.Read
        NDim += 1
        DimTit(NDim) = Dr("Value")
        If DimTit(NDim) = "MDA_Calculations" Or DimTit(NDim) = "MDA_Calculations_Agg" Then
          MsgBox(DimTit(NDim) & " is a reserved word and cannot be used as a Dimension title." & vbCrLf & DimTit(NDim) & " Dimension Title Found.", MsgBoxStyle.Information, "Problem with Database.")
          Open = False
          Dr.Close()
          Exit Function
        End If
      Loop
      Dr.Close()
      ReDim DimTables(NDim)
      For I = 1 To NDim
        DimTables(I) = New clsDimTable(Me, DimTit(I))
      Next
      NumTable = New clsNumbersTable(Me)
      CalcTables = New clsCalculationsTables(Me)
      bOpen = True
      Open = True
    End If
  End Function

  ''' <summary>
  ''' Cnn is not set to Nothing, so further use needs Connect.
  ''' </summary>
  Public Sub Close()
    If Not Cnn Is Nothing Then
      Cnn.Close()       'Close and dispose of the connection object
      Cnn.Dispose()
    End If
    bOpen = False
  End Sub

  ''' <summary>
  ''' True when Select * from the table runs on Cnn; the open reader stays in Dr, which Open reads
  ''' next.
  ''' </summary>
  Public Function TableExists(ByVal Tbl As String) As Boolean
    Try
      Dim Sql As String = "Select * from " & Tbl
      Cmd = New OleDb.OleDbCommand(Sql, Cnn)
      Dr = Cmd.ExecuteReader()
      TableExists = True
    Catch
      TableExists = False
    End Try
  End Function

  Public Function ColumnExists(ByVal Clm As String, ByVal Tbl As String) As Boolean
    Dim Sql As String = "Select [" & Clm & "] from [" & Tbl & "]"
    Try
      Cmd = New OleDb.OleDbCommand(Sql, Cnn)
      Dr = Cmd.ExecuteReader()
      ColumnExists = True
    Catch
      ColumnExists = False
    End Try
  End Function

  ''' <summary>
  ''' Access closes the connection before deleting the file; for SQL Server nothing is deleted,
  ''' since CreateSSDatabase handles an existing database.
  ''' </summary>
  Public Function DBDelete() As Boolean
    'delete database file
    Try
      If DBI.IDatabaseType = eDatabaseType.Access Then
        If Not Cnn Is Nothing Then Close()
        System.IO.File.Delete(DatabaseName)
        Return True
      Else  'Sql Db Do Nothing
        Return True
      End If

    Catch
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Returns the affected-row count, or -99 after showing the error.
  ''' </summary>
  Public Function GenNonQuerySql(ByVal Sql As String) As Integer
    Dim RetVal As Integer
    Dim Cmd As New OleDb.OleDbCommand(Sql, Cnn)
    Cmd.CommandText = Sql

    Try
      RetVal = Cmd.ExecuteNonQuery()
      Cmd.Dispose()
    Catch ex As Exception
      MessageBox.Show("Error in sql command: " & ex.Message, "Sql Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return -99
    End Try
    Return RetVal
  End Function

  ''' <summary>
  ''' On error 0 is returned, the same value as a real 0 result.
  ''' </summary>
  Public Function GenScalerSql(ByVal Sql As String) As Integer
    Dim RetVal As Integer
    Dim Cmd As New OleDb.OleDbCommand(Sql, Cnn)
    Cmd.CommandText = Sql

    Try
      RetVal = Cmd.ExecuteScalar()
      Cmd.Dispose()
    Catch ex As Exception
      MessageBox.Show("Error in sql command: " & ex.Message, "Sql Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return RetVal
  End Function

  ''' <summary>
  ''' Returns Nothing if execution fails; bInform = False suppresses the message, and the caller
  ''' closes the reader.
  ''' </summary>
  Public Function GenGetReader(ByVal Sql As String, Optional ByVal bInform As Boolean = True) As OleDb.OleDbDataReader
    Dim Cmd As New OleDb.OleDbCommand(Sql, Cnn)
    Dim Dr As OleDb.OleDbDataReader = Nothing

    Try
      Dr = Cmd.ExecuteReader()
      Cmd.Dispose()
    Catch ex As Exception
      If bInform Then MessageBox.Show("Error in sql command: " & ex.Message)
    End Try
    Return Dr
  End Function

  Public Function GetDS(ByVal strQry As String, ByVal setName As String) As DataSet
    ' Fill opens Cnn if it is closed and closes it afterwards, but Cnn must already exist.
    Dim DataAdapter As OleDbDataAdapter = New OleDbDataAdapter(strQry, Cnn)
    Dim Ds As New DataSet
    DataAdapter.Fill(Ds, setName)
    Return Ds
  End Function

  ''' <summary>
  ''' Returns the first filled table, or Nothing if none came back.
  ''' </summary>
  Public Function GetTab(ByVal strQry As String, ByVal setName As String) As DataTable
    Dim Da As OleDbDataAdapter = New OleDbDataAdapter(strQry, Cnn)
    Dim Ds As New DataSet
    Dim Tbl As DataTable = Nothing
    Da.Fill(Ds, setName)
    If Ds.Tables.Count > 0 Then
      Tbl = Ds.Tables(0)
    End If
    Ds.Dispose()
    Da.Dispose()
    Return Tbl
  End Function

End Class
End Namespace
