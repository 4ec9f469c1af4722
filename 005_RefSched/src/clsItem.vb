' Models one row of the Items table, scoped to the current chapter through the global Chp_ID, and
' runs its reads and writes through Dbo. Each database method gets its statement from an
' Overridable ...Sql function, so a subclass can change the table or columns by overriding only
' those builders and GetData while keeping the same flow. Reads use the shared Dr field and hand
' the current row to GetData, which copies columns into the public fields. The add, save, remove
' and get methods report errors with a message box and return False or 0 instead of throwing.
Imports OleDb
Public Class clsItem
  Implements IComparable
  Public ItemID As Integer = 0
  Public DID As Integer = 0
  ''' <summary>
  ''' Column of RS_Chapters that NextDID uses as a per-chapter counter; it must name a real column
  ''' before NextDID runs, because it is pasted straight into the query.
  ''' </summary>
  Public DIDfld As String = ""
  Public ItemText As String = ""
  Public ItemInfo1 As String = ""
  Public ItemInfo2 As String
  Public AddDate As Date = Now
  Public ActiveFlag As String
  ''' <summary>
  ''' Scratch result for CompareTo.
  ''' </summary>
  Dim Ic As Integer
  Public bInGrid As Boolean
  ''' <summary>
  ''' Shared reader that ExistsInDBText, GetFromDB, GetFromDB_DID and GetItemIDFromDB each reassign.
  ''' </summary>
  Public Dr As OleDb.OleDbDataReader
  Public Dr2 As OleDb.OleDbDataReader
  Public DT As DataTable
  Public Drow As DataRow
  ''' <summary>
  ''' Appended as-is after the Chp_ID filter in GetItemsFromDBSql, so it must begin with a space and
  ''' a connective, e.g. " and ItemInfo1 like 'A%'".
  ''' </summary>
  Public Constraints As String = ""
  ''' <summary>
  ''' When "Team", AddtoDB also calls SetNSchClubsLeaguesUsed after the insert.
  ''' </summary>
  Public ItemType As String = "Item"
  ''' <summary>
  ''' Calendar kinds held in clsGlobals.ICalType; formAllList.CalFunction reads 1 as ref, 2 as team
  ''' and 3 as site calendars. Player calendars are their team's.
  ''' </summary>
  Public Enum CalendarTypes
    PlayerFormat = 2
    CalPerGame = 3
  End Enum
  Public Sub New()

  End Sub
  Public Sub New(ByVal ID As Integer) 'Constructor
    ItemID = ID
  End Sub
  ''' <summary>
  ''' Reads the chapter's counter, adds one, writes it back and returns it: a stored 7 gives 8, and
  ''' a missing row or null gives 1. The read and the update are separate statements, and errors are
  ''' not caught here.
  ''' </summary>
  Public Function NextDID() As Integer
    Dim DID As Integer = 0
    Dim Dr As OleDb.OleDbDataReader
    Dr = Dbo.GenGetReader("Select " & DIDfld & "  from RS_Chapters where Chp_ID=" & Chp_ID.ToString)
    If Dr.HasRows Then 'Yes, max DID found
      Dr.Read()
      If Not IsDBNull(Dr(0)) Then
        DID = Dr(0)
      End If
    End If
    Dr.Close()
    Dr.Dispose()
    DID += 1
    Dbo.GenNonQuerySql("Update RS_Chapters Set " & DIDfld & "=" & DID.ToString & " where Chp_ID=" & Chp_ID.ToString)
    Return CInt(DID.ToString())
  End Function
  Public Overridable Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
    Ic = 0
    ' Late-bound call, so obj must expose a Text member; the result orders items by ascending
    ' Text, and an unsaved item sorts as "(new)".
    If obj.text > Text Then
      Ic = -1
    ElseIf obj.text < Text Then
      Ic = 1
    End If
    Return Ic
  End Function
  Public ReadOnly Property ID() As Integer
    Get
      Return ItemID
    End Get
  End Property
  Overridable ReadOnly Property Text() As String
    Get
      ' ItemID 0 marks an item that has no database row yet.
      If ItemID = 0 Then
        Return "(new)"
      End If
      Return TextA
    End Get
  End Property
  Overridable ReadOnly Property TextA() As String
    Get
      Return ItemText
    End Get
  End Property
  Overridable ReadOnly Property TextARaw() As String
    Get
      Return TextA.Trim()
    End Get
  End Property
  Overridable ReadOnly Property TextAFull() As String
    Get
      Return TextA.Trim()
    End Get
  End Property
  Overridable Function ExistsInDBText(ByVal Text As String, bGet As Boolean) As Boolean
    Dim qry As String
    Dim bExists As Boolean = False
    Try
      ' ItemText is overwritten before the lookup, so it keeps the searched text even when no row
      ' matches.
      ItemText = Text
      qry = GetItemTextFromDBSql()
      Dr = Dbo.GenGetReader(qry)
      If Dr IsNot Nothing Then
        If Dr.HasRows Then
          bExists = True
          If bGet Then
            Dr.Read()
            GetData(Dr)
          End If
        End If
        Dr.Close()
      End If
    Catch ex As Exception
      MessageBox.Show("Error getting Item ID: " & ID.ToString & " DID: ." & vbCrLf & ex.Message)
      Return False
    End Try
    Return bExists
  End Function
  Overridable Function GetItemTextFromDBSql() As String
    ' Compares case-insensitively by upper-casing both sides, and doubles quotes: "O'Neil" becomes
    ' 'O''NEIL'.
    Return GetFldsFromDBSql() & " Where Chp_ID=" & Chp_ID.ToString & " and " & Dbo.SqlUpper & "(ItemText)='" & Replace(ItemText.ToUpper, "'", "''") & "' "
  End Function
  Overridable Function AddtoDB(bNotify As Boolean, bNextDID As Boolean) As Boolean
    Dim qry As String
    If NoWrite() Then
      Return False
    End If
    Try
      If bNextDID Then
        ' The counter is advanced before the insert, so a failed insert still consumes that
        ' number.
        DID = NextDID()
      End If
      qry = AddtoDBSql()
      Dbo.GenNonQuerySql(qry)
      ' Recovers the new key by matching ItemText in this chapter; with duplicate texts the first
      ' returned row wins.
      ItemID = GetItemIDFromDB()
      If ItemType = "Team" Then
        SetNSchClubsLeaguesUsed()
      End If
    Catch ex As Exception
      MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
      Return False
    End Try
    Return True
  End Function
  Overridable Function AddtoDBSql() As String
    Return "Insert into Items (Chp_ID,ItemText,ItemInfo1,ItemInfo2) values (" & Chp_ID & ",'" & Replace(ItemText, "'", "''") & "','" & Replace(ItemInfo1, "'", "''") & "','" & Replace(ItemInfo2, "'", "''") & "')"
  End Function
  Overridable Function SavetoDB() As Boolean
    Dim qry As String
    If NoWrite() Then
      Return False
    End If
    qry = SavetoDBSql()
    Try
      Dbo.GenNonQuerySql(qry)
    Catch ex As Exception
      MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
      Return False
    End Try
    Return True
  End Function
  Overridable Function SavetoDBSql() As String
    ' Writes only Chp_ID, ItemInfo1 and AddDate for the row keyed by ItemID.
    Return "Update Items Set Chp_ID=" & Chp_ID.ToString() & ", ItemInfo1='" & Replace(ItemInfo1, "'", "''") & "',AddDate=" & Dbo.SqlDate(AddDate) & " where Item_Id=" & ID
  End Function
  Overridable Function RemoveFromDB(ByVal ID As Integer) As Boolean
    Me.ItemID = ID
    Return RemoveFromDB()
  End Function
  Overridable Function RemoveFromDB() As Boolean 'an object
    Dim qry As String
    If NoWrite() Then
      Return False
    End If
    qry = RemoveFromDBSql()
    Try
      Dbo.GenNonQuerySql(qry)
    Catch ex As Exception
      MessageBox.Show("Error deleting Item: " & Text & " ." & vbCrLf & ex.Message)
      Return False
    End Try
    Return True
  End Function
  Overridable Function RemoveFromDBSql() As String
    ' Also filtered by Chp_ID, so an ID belonging to another chapter deletes nothing and still
    ' returns True.
    Return "Delete from Items Where Chp_ID=" & Chp_ID.ToString() & " and Item_Id=" & ItemID.ToString()
  End Function
  Overridable Function GetFromDB(ByVal ID As Integer) As Boolean
    Dim qry As String
    Try
      Me.ItemID = ID
      qry = GetItemFromDBSql()
      Dr = Dbo.GenGetReader(qry)
      ' No matching row leaves the fields untouched except ItemID, and the method still returns
      ' True.
      If Dr.HasRows Then
        Dr.Read()
        GetData(Dr)
      End If
      Dr.Close()
      Dr.Dispose()
    Catch ex As Exception
      MessageBox.Show("Error getting Item ID: " & ID.ToString & " DID:" & DID.ToString & ". ." & vbCrLf & ex.Message)
      Return False
    End Try
    Return True
  End Function
  Overridable Function GetFromDB_DID(DIDI As Integer) As Boolean
    Dim qry As String
    Try
      ' Looks up by the per-chapter DID rather than Item_ID; as in GetFromDB, a miss still returns
      ' True.
      DID = DIDI
      qry = GetItemFromDBSql_DID()
      Dr = Dbo.GenGetReader(qry)
      If Dr.HasRows Then
        Dr.Read()
        GetData(Dr)
      End If
      Dr.Close()
      Dr.Dispose()
    Catch ex As Exception
      MessageBox.Show("Error getting Item ID: " & ID.ToString & " DID:" & DID.ToString & ". ." & vbCrLf & ex.Message)
      Return False
    End Try
    Return True
  End Function
  Overridable Function GetFldsFromDBSql() As String
    Return "Select * from Items "
  End Function
  Overridable Function GetItemFromDBSql() As String
    Return GetFldsFromDBSql() & " Where Item_Id=" & ItemID
  End Function
  Overridable Function GetItemFromDBSql_DID() As String
    Return GetFldsFromDBSql() & " Where Chp_ID=" & Chp_ID.ToString & " and DID=" & DID
  End Function
  Overridable Function GetItemIDFromDB() As Integer
    Dim qry As String
    Try
      qry = GetItemIDFromDBSql()
      Dr = Dbo.GenGetReader(qry)
      If Dr.HasRows Then
        Dr.Read()
        ' If no row matches, ItemID keeps its prior value, which is then returned.
        ItemID = Dr(0)
      End If
      Dr.Close()
      Dr.Dispose()
    Catch ex As Exception
      MessageBox.Show("Error getting Item ID: " & ID.ToString & " DID:" & DID.ToString & ". ." & vbCrLf & ex.Message)
      Return 0
    End Try
    Return ItemID
  End Function
  Overridable Function GetItemIDFromDBSql() As String
    ' Exact text match, unlike the case-insensitive test in GetItemTextFromDBSql.
    Return "Select Item_ID From Items Where Chp_ID=" & Chp_ID.ToString & " and ItemText='" & Replace(ItemText, "'", "''") & "'"
  End Function
  Overridable Function GetItemsFromDBSql() As String
    Return GetFldsFromDBSql() & " Where Chp_ID=" & Chp_ID.ToString & Constraints & " Order by ItemInfo1"
  End Function
  Overridable Sub GetData(ByVal Dr As OleDbDataReader)
    ItemID = Dr("Item_ID")
    ' Every loaded item is marked active, and null ItemText, ItemInfo1 or AddDate columns leave
    ' the earlier values in place; Item_ID is read without a null check.
    ActiveFlag = "Y"
    If Not IsDBNull(Dr("ItemText")) Then
      ItemText = Dr("ItemText")
    End If
    If Not IsDBNull(Dr("ItemInfo1")) Then
      ItemInfo1 = Dr("ItemInfo1")
    End If
    If Not IsDBNull(Dr("AddDate")) Then
      AddDate = Dr("AddDate")
    End If
  End Sub
  Overridable Sub Show(ItemNum As Integer)
  End Sub
  Public Overridable Function IsOkToRemoveFromDB(bAsk As Boolean) As Boolean
    ' Base items impose no removal checks; bAsk is unused here.
    Return True
  End Function
  Overridable Function GridFlds(ByRef bAddImage As Boolean) As String

    ' Base version ignores bAddImage and returns only the select clause.
    Return "Select *  "
  End Function
End Class
