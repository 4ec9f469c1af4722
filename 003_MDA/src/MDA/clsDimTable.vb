' Manages one table per dimension, named after the dimension title. It has an int key
' "<title>_ID", a title column, optional varchar attribute columns and a final MDA_Element_Type
' column. Each method builds SQL with AddBraket and runs it through the owning clsDatabase, so
' that database must be connected.
Imports OleDb
Imports EvroVan.GSubs

Namespace MDA
Public Class clsDimTable
  Public DB As clsDatabase
  Public Dr As OleDb.OleDbDataReader
  Public MaxTitLen As Integer = 40
  Public DimTit As String
  Public NAtrs As Integer
  Public Atrs() As String
  Dim Sql As String
  Public Image_LocationFieldPos As Integer = 0

  Public Sub New(ByVal DBin As clsDatabase, ByVal DimTitI As String)
    DB = DBin
    DimTit = DimTitI
  End Sub

  ''' <summary>
  ''' Only Atrs(3) to Atrs(NAtrs - 1) become columns: NAtrs = 5 adds Atrs(3) and Atrs(4), while
  ''' NAtrs of 3 or less adds none.
  ''' </summary>
  Sub Create(ByVal NAtrsI As Integer, ByVal AtrsI() As String)
    Dim I As Integer
    Try
      NAtrs = NAtrsI
      Atrs = AtrsI
      Dim Sql As String = "CREATE TABLE " & AddBraket(DimTit) & "( " & AddBraket(DimTit & "_ID") & " int PRIMARY KEY CLUSTERED, " & AddBraket(DimTit) & " varchar(" & MaxTitLen.ToString & "), "
      If NAtrs > 3 Then
        For I = 3 To NAtrs - 1
          Sql &= AddBraket(RQ(Atrs(I))) & " varchar(50) NULL, "
        Next
      End If
      Sql &= "MDA_Element_Type varchar(15))"
      DB.GenNonQuerySql(Sql)
    Catch ex As Exception
      MessageBox.Show(ex.ToString)
    End Try
  End Sub

  Public Function GetAllElements() As DataTable
    Dim DtTb As New DataTable
    DtTb = DB.GetTab("Select * from " & AddBraket(DimTit) & " ", "ElementTitles")
    Return DtTb
  End Function


  ''' <summary>
  ''' Reads the title from the first matching row; if no row matches, reading it throws, and Finally
  ''' still closes the reader.
  ''' </summary>
  Public Function Read(ByVal ID As Integer) As String
    Dim Sql As String = "Select " & AddBraket(DimTit) & " from " & AddBraket(DimTit) _
    & " Where " & AddBraket(DimTit & "_ID") & "=" & ID.ToString
    Dim tmp As String
    Dr = DB.GenGetReader(Sql)
    Try
      Dr.Read()
      tmp = CStr(Dr(AddBraket(DimTit)))
    Finally
      Dr.Close()
    End Try
    Return tmp
  End Function


  Public Function ReadAttribute(ByVal IRec As Integer, ByVal Attribute As String) As String
    Dim Sql As String = "Select " & AddBraket(Attribute) & " from " & AddBraket(DimTit) _
    & " Where " & AddBraket(DimTit & "_ID") & "=" & IRec.ToString
    Dr = DB.GenGetReader(Sql)
    Dim ATxt As String
    Try
      Dr.Read()
      ATxt = CStr(Dr(AddBraket(Attribute)))
    Finally
      Dr.Close()
    End Try
    Return ATxt
  End Function


  Public Sub InsertAll(ByVal NElmt As Integer, ByVal EleTit() As String)
    Dim I As Integer
    For I = 1 To NElmt
      Insert(I, EleTit(I), 0, Nothing, "Base_Element")
    Next
  End Sub
  ''' <summary>
  ''' There is no column list, so the value count must match the table: ID, title with apostrophes
  ''' removed, NAtrs attribute values with apostrophes doubled, then CalcType. InsertAll passes no
  ''' attributes and "Base_Element", so it suits a table with only those columns.
  ''' </summary>
  Public Sub Insert(ByVal J As Integer, ByVal EleTit As String, ByVal NAtrs As Integer, ByVal Atrs() As String, ByVal CalcType As String)
    'Inserts a new element into the table.
    Dim K As Integer
    EleTit = EleTit.Replace("'", "")
    Sql = "Insert into " & AddBraket(DimTit)
    Sql &= " Values (" & J.ToString & ",'" & EleTit & "', "
    For K = 1 To NAtrs
      Sql &= "'" & Replace(Atrs(K), "'", "''") & "', "
    Next
    Sql &= "'" & CalcType & "') "
    DB.GenNonQuerySql(Sql)

  End Sub
  Public Sub InsertAttribute(ByVal IRec As Integer, ByVal Attribute As String, ByVal AtrValue As String)    'not used yet
    AtrValue = AtrValue.Replace("'", "")
    DB.GenNonQuerySql("Update " & AddBraket(DimTit) & " Set " & AddBraket(Attribute) & "='" & AtrValue & "' where " & AddBraket(DimTit & "_ID") & "=" & IRec.ToString)
  End Sub


  Public Sub Update(ByVal ID As Integer, ByVal EleTit As String)
    'Updates an element title already in the table.
    EleTit = EleTit.Replace("'", "")
    DB.GenNonQuerySql("Update " & AddBraket(DimTit) & " Set " & AddBraket(DimTit) & "='" & EleTit & "' where [" & DimTit & "_ID]=" & ID.ToString)
  End Sub


  Public Sub Update_Image_Location(ByVal ID As Integer, ByVal Image_Loc As String)
    Image_Loc = Image_Loc.Replace("'", "")
    DB.GenNonQuerySql("Update " & AddBraket(DimTit) & " Set Image_Location='" & Image_Loc & "' where [" & DimTit & "_ID]=" & ID.ToString)
  End Sub


  ''' <summary>
  ''' Update_Image_Location needs this column to exist; its position is recorded as NAtrs + 1.
  ''' </summary>
  Public Sub Add_Image_Location_Attr()
    DB.GenNonQuerySql("Alter Table " & AddBraket(DimTit) & " Add Image_Location varchar(255) Null ")
    Image_LocationFieldPos = NAtrs + 1
  End Sub


  Public Sub Delete(ByVal ID As Integer)
    'Deletes the element referenced by ID from the table.
    DB.GenNonQuerySql("Delete From " & AddBraket(DimTit) & " where " & AddBraket(DimTit & "_ID") & "=" & ID.ToString)
  End Sub
  Public Sub UpdateDimTitle(ByVal OldDimTit As String, ByVal NewDimTit As String)
  End Sub
End Class
End Namespace
