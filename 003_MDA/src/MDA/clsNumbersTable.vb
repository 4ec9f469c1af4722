' Holds the numeric values, one row per cell: Numbers_ID, one int ID column per dimension in
' DimTit order, the float value and an NA flag. All access goes through the owning clsDatabase
' connection, and Read returns 0 when no row matches.
Option Strict Off
Imports OleDb
Imports EvroVan.GSubs

Namespace MDA
Public Class clsNumbersTable
  Public DB As clsDatabase
  Public Dr As OleDb.OleDbDataReader

  Public Sub New(ByVal DBin As clsDatabase)
    DB = DBin
  End Sub

  Sub Create(ByVal DimTit() As String, ByVal NDim As Integer)
    Dim I As Integer
    Dim Sql As String
    Try
      Sql = "CREATE TABLE Numbers ( Numbers_ID int  PRIMARY KEY CLUSTERED, "
      For I = 1 To NDim
        Sql &= AddBraket(DimTit(I) & "_ID") & " int, "
      Next
      Sql &= "Numbers float, "
      Sql &= "NA smallint) "
      DB.GenNonQuerySql(Sql)
    Catch ex As Exception
      MessageBox.Show("Problem on the Create")
    End Try
  End Sub

  Public Function Exists(ByVal ID As Integer) As Boolean
    Dr = DB.GenGetReader("Select Numbers from Numbers Where Numbers_ID=" & ID.ToString)
    Exists = Dr.HasRows
    Dr.Close()
  End Function

  Public Function Read(ByVal ID As Integer) As Double
    Read = 0
    Dr = DB.GenGetReader("Select Numbers from Numbers Where Numbers_ID=" & ID.ToString)
    If Dr.Read Then
      Read = Dr("Numbers")
    End If
    Dr.Close()
  End Function

  ''' <summary>
  ''' Values are positional, so IEP(1..NDim) must follow the dimension order used by Create. ID 7,
  ''' IEP = {_, 3, 1} and 2.5 give "Values (7,3,1,2.5,0)"; the invariant culture always writes "."
  ''' so the decimal cannot add a value, and NA starts at 0.
  ''' </summary>
  Public Sub Insert(ByVal ID As Integer, ByVal NDim As Integer, ByVal IEP() As Integer, ByVal dblValue As Double)
    'Inserts a new element into the table.
    Dim I As Integer
    Dim Sql As String = ID.ToString & ","
    For I = 1 To NDim
      Sql = Sql & IEP(I).ToString & ","
    Next
    Sql = Sql & dblValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
    Sql = Sql & ",0"
    DB.GenNonQuerySql("Insert into Numbers Values (" & Sql & ") ")
  End Sub

  Public Sub Update(ByVal ID As Integer, ByVal dblValue As Double)
    'Updates an element already in the table.
    DB.GenNonQuerySql("Update Numbers Set Numbers=" & dblValue.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where Numbers_ID=" & ID.ToString)
  End Sub

  Public Sub Delete(ByVal ID As Integer)
    'Deletes the element referenced by ID from the table.
    DB.GenNonQuerySql("Delete From Numbers where Numbers_ID=" & ID.ToString)
  End Sub
End Class
End Namespace
