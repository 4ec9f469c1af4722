Option Strict Off
Imports EvroVan.GSubs

Namespace MDA
''' <summary>
''' The two tables that hold calculated elements: MDA_Calculations (one row per calculation:
''' dimension, element ID, type and Val1..Val4) and MDA_Calculations_Agg (the element lists of a
''' calculation, one row per entry under the GUID key ID). Create runs after every open, so it
''' makes only the tables that are missing.
''' </summary>
Public Class clsCalculationsTables
  Public DB As clsDatabase

  Public Sub New(ByVal DBin As clsDatabase)
    DB = DBin
  End Sub

  Sub Create()
    Dim Sql As String
    Try
      If Not Exists("MDA_Calculations") Then
        If DB.DBI.IDatabaseType = eDatabaseType.Access Then
          Sql = "CREATE TABLE MDA_Calculations ( Dimension_No Integer, Item_ID Integer, Calc_Type Integer, Val1 Text(255), Val2 Text(255), Val3 Text(255), Val4 Text(255)) "
        Else
          Sql = "CREATE TABLE MDA_Calculations ( Dimension_No int, Item_ID int, Calc_Type int, Val1 varchar(50), Val2 varchar(50), Val3 varchar(50), Val4 varchar(50)) "
        End If
        DB.GenNonQuerySql(Sql)
      End If
      If Not Exists("MDA_Calculations_Agg") Then
        If DB.DBI.IDatabaseType = eDatabaseType.Access Then
          Sql = "CREATE TABLE MDA_Calculations_Agg ( ID Text(36), Val1 Text(255)) "
        Else
          Sql = "CREATE TABLE MDA_Calculations_Agg ( ID varchar(36), Val1 varchar(50)) "
        End If
        DB.GenNonQuerySql(Sql)
      End If
    Catch ex As Exception
      MessageBox.Show("Problem creating the Calculation Tables: " & ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' TableExists leaves its reader open on success, so it is closed here.
  ''' </summary>
  Private Function Exists(ByVal Tbl As String) As Boolean
    If DB.TableExists(Tbl) Then
      DB.Dr.Close()
      Return True
    End If
    Return False
  End Function
End Class
End Namespace
