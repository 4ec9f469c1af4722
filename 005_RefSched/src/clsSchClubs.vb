Imports GenSubs.safestring

''' <summary>
''' LimMax is set to 12 before SetCols fills the import column tables.
''' </summary>
Public Class clsSchClubs
  Inherits clsItems
    Private S As clsSchClub
    Public SNew As clsSchClub
    Public Sub New()
        ListName = "SchClubs"

    LimMax = 12
    SetCols()

  End Sub

  ''' <summary>
  ''' Takes the item with this ID from oItems into SNew when one exists. If not, SNew keeps whatever
  ''' it already referenced, and the defaults are applied only when that is not Nothing.
  ''' </summary>
  Public Overrides Sub SetNewRecordDefaults(ByVal ID As Integer)
    If oItems.Contains(ID) Then SNew = CType(oItems(ID), clsSchClub)
    If Not SNew Is Nothing Then
      With SNew
        .Name = "(new)"
        .State = DBPrefs.gState
      End With
    End If
  End Sub
  Public Overrides Sub SetCols()
        ' ReDim with 15 gives indexes 0 to 15, which is 16 slots, one for each name assigned
        ' below. SetFieldValue uses the same indexes for j.
        NImpCols = 15

        ReDim ImpColNames(NImpCols)
        ReDim ImpColLoc(NImpCols)

    ImpColNames(0) = "SchClub_ID" : ImpColNames(1) = "SchClubName"
    ' For sources other than AccessSS, the name column's header is taken from DBPrefs.strOrgType
    ' instead of "SchClubName".
    If Not DBPrefs Is Nothing And ImpDataSrc <> DSrc.AccessSS Then
      ImpColNames(1) = DBPrefs.strOrgType

    End If

    ImpColNames(2) = "StreetAddr" : ImpColNames(3) = "City" : ImpColNames(4) = "State" : ImpColNames(5) = "Zip"
    ImpColNames(6) = "Phone" : ImpColNames(7) = "ADFirstName" : ImpColNames(8) = "ADLastName" : ImpColNames(9) = "ADPhone"
        ImpColNames(10) = "ADCellPhone" : ImpColNames(11) = "Email" : ImpColNames(12) = "SchClubType" : ImpColNames(13) = "InternetPassword" : ImpColNames(14) = "LastLoginDate" : ImpColNames(15) = "DID"
  End Sub
  ''' <summary>
  ''' Removes every club and its Site_Id=0 RS_DistTime rows for this Chp_ID, reloads the now-empty
  ''' list, then clears the teams through XTeams.
  ''' </summary>
  Public Overrides Function DeleteAllItems() As Boolean
    If NoWrite() Then Return False
    Dbo.GenNonQuerySql("Delete from RS_SchClubs Where Chp_ID=" + Chp_ID.ToString)
    Dbo.GenNonQuerySql("Delete from RS_DistTime Where Site_Id=0 and Chp_ID=" + Chp_ID.ToString)
    GetItemsFromDB()
    XTeams.DeleteAllItems()
    Return True
  End Function

  Public Overrides Function DBSql(ByVal Db As RSCode.clsDbo) As String
    ' Filters on Chp_ID2 rather than Chp_ID.
    Return "Select * from RS_SchClubs Where Chp_ID=" + Chp_ID2.ToString
  End Function

  ''' <summary>
  ''' j follows the ImpColNames indexes. Index 0 (SchClub_ID) has no case, so an incoming ID is not
  ''' copied. On an error the user chooses: No returns False, Yes returns True and the import goes
  ''' on.
  ''' </summary>
  Public Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
    Try
      Select Case j
        Case 1
          SNew.Name = tmp
        Case 2
          SNew.StreetAddr = tmp
        Case 3
          SNew.City = tmp
        Case 4
          SNew.State = tmp
        Case 5
          SNew.Zip = tmp
        Case 6
          SNew.Phone = tmp
        Case 7
          SNew.ADFirstName = tmp
        Case 8
          SNew.ADLastName = tmp
        Case 9
          SNew.ADPhone = tmp
        Case 10
          SNew.ADCellPhone = tmp
        Case 11
          SNew.Email = tmp
        Case 12
          SNew.SchClubType = tmp
        Case 13
          SNew.Password = tmp
        Case 14
          ' An empty date leaves the constructor's 01/01/1900. For AccessSS, the raw cell at
          ' ImpColLoc(14) is converted instead of the tmp string.
          If tmp.Length > 0 Then
            If ImpDataSrc = DSrc.AccessSS Then
              SNew.LastLoginDate = CDate(InputRow(ImpColLoc(j)))
            Else
              SNew.LastLoginDate = CDate(tmp)
            End If

          End If
        Case 15
          SNew.DID = CInt(tmp)

      End Select
    Catch e As Exception
      If MessageBox.Show("Import Problem: " + e.Message + vbCrLf + vbCrLf + "Do you want to continue the Importing " + ListName + "?", "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

        Return False
      End If
    End Try
    Return True

  End Function

  Public Overrides Function GetNewItem() As clsItem
    ' SNew and INew end up referencing the same new clsSchClub.
    SNew = CType(GetItemOfType(), clsSchClub)
    INew = SNew
    Return SNew
  End Function
  Public Overrides Function GetItemOfType() As clsItem
    Return New clsSchClub
  End Function
End Class
