''' <summary>
''' Holds a chapter's teams from RS_Teams and supplies the team-specific pieces the clsItems base
''' class calls for: the load query, a blank new item, the import column names and per-column
''' assignment into TNew. Import runs SetCols first to name 15 columns and clear the club counters,
''' then SetFieldValue for each column. Unknown school clubs are created in XSchClubs along the way.
''' </summary>
Public Class clsTeams
    Inherits clsItems

    Private T As clsTeam
    Public TNew As clsTeam

    Public Sub New()
        ListName = "Teams"
    End Sub
    ''' <summary>
    ''' TNew is replaced only when ID is a key in oItems. Otherwise the TNew already held, if any,
    ''' gets the placeholder League.
    ''' </summary>
    Public Overrides Sub SetNewRecordDefaults(ID As Integer)
        If oItems.Contains(ID) Then
            TNew = oItems(ID)
        End If
        If TNew IsNot Nothing Then
            TNew.League = "(new)"
        End If
    End Sub
    ''' <summary>
    ''' Deletes the chapter's teams and reloads the list, then clears the games through
    ''' XGames.DeleteAllItems. Returns False before any deletion when NoWrite blocks writing.
    ''' </summary>
    Public Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then Return False
        Dbo.GenNonQuerySql("Delete from RS_Teams Where Chp_ID=" + Chp_ID.ToString)
        GetItemsFromDB()
        XGames.DeleteAllItems()
        Return True
    End Function

    Dim NSchClubsAlreadyExist As Integer = 0
    Dim NSchClubsAdded As Integer
    Dim SchClubAddMess As String = ""
    Dim MessSchClubsAdded As String = ""
    ''' <summary>
    ''' NImpCols = 14 gives 15 slots, indexes 0 to 14. Outside DSrc.AccessSS imports, column 1 is
    ''' headed by DBPrefs.strOrgType and column 2 is read as League instead of TeamType, and both
    ''' end up in TNew.League.
    ''' </summary>
    Public Overrides Sub SetCols()
        NSchClubsAlreadyExist = 0
        NSchClubsAdded = 0
        SchClubAddMess = ""
        MessSchClubsAdded = ""

        NImpCols = 14 ' number of Imp columns
        ReDim ImpColNames(NImpCols) ' size arrays
        ReDim ImpColLoc(NImpCols)

        ImpColNames(0) = "Team_ID"
        ImpColNames(1) = "SchClubName"
        If DBPrefs IsNot Nothing And ImpDataSrc <> DSrc.AccessSS Then
            ImpColNames(1) = DBPrefs.strOrgType
        End If
        ImpColNames(2) = "TeamType"
        If DBPrefs IsNot Nothing And ImpDataSrc <> DSrc.AccessSS Then
            ImpColNames(2) = "League"
        End If
        ImpColNames(3) = "AgeGroup"
        ImpColNames(4) = "Class"
        ImpColNames(5) = "CoachFirstName"
        ImpColNames(6) = "CoachLastName"
        ImpColNames(7) = "CoachHomePhone"
        ImpColNames(8) = "CoachWorkPhone"
        ImpColNames(9) = "CoachCellPhone"
        ImpColNames(10) = "CoachEmail"
        ImpColNames(11) = "InternetPassword"
        ImpColNames(12) = "LastLoginDate"
        ImpColNames(13) = "DID"
        ImpColNames(14) = "NickName"

    End Sub
    Public Overrides Function GetNewItem() As clsItem
        TNew = CType(GetItemOfType(), clsTeam)
        INew = TNew
        Return TNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsTeam
    End Function
    ''' <summary>
    ''' The left join keeps teams that have no club row.
    ''' </summary>
    Public Overrides Function DBSql(ByVal Db As RSCode.clsDbo) As String
        Dim sql As String
        sql = "Select T.*,SchClubName,TeamType as TeamType from RS_Teams T left join RS_SchClubs S on T.SchClub_ID=S.SchClub_ID " _
        + "Where T.Chp_ID=" + Chp_ID2.ToString
        Return sql
    End Function
    ''' <summary>
    ''' Column 0 only returns the stored key through IDinDb2. Column 1 has no empty-name check, so
    ''' an empty club name also goes to the lookup. If S then has ItemID 0, that name is added as a
    ''' new club and TNew takes the resulting ItemID.
    ''' </summary>
    Public Overrides Function SetFieldValue(j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Try
            Select Case j
                Case 0
                    IDinDb2 = CInt(tmp)
                Case 1
                    XSchClubs.FindItemWithText(tmp, S)
                    If S.ItemID = 0 Then
                        S = New clsSchClub
                        S.ItemID = 0
                        S.Name = tmp
                        XSchClubs.AddItem(S, NSchClubsAlreadyExist, SchClubAddMess, NSchClubsAdded, MessSchClubsAdded, False)
                        blnSchClubsChanged = True
                    End If
                    TNew.SchClubID = S.ItemID
                Case 2
                    TNew.League = tmp
                Case 3
                    TNew.AgeGroup = tmp
                Case 4
                    TNew.Clss = tmp
                Case 5
                    TNew.CoachFirstname = tmp
                Case 6
                    TNew.CoachLastname = tmp
                Case 7
                    TNew.CoachHomePhone = tmp
                Case 8
                    TNew.CoachWorkPhone = tmp
                Case 9
                    TNew.CoachCellPhone = tmp
                Case 10
                    TNew.CoachEmail = tmp
                Case 11
                    TNew.Password = tmp
                Case 12
                    If tmp.Length > 0 Then
                        ' For DSrc.AccessSS the raw cell at ImpColLoc(j) in InputRow is assigned
                        ' directly, so a value already held as a date is not reparsed from text.
                        ' Other sources go through CDate, which follows the current culture. An
                        ' empty value leaves LastLoginDate as it was.
                        If ImpDataSrc = DSrc.AccessSS Then ' turn the String back into a Date time
                            TNew.LastLoginDate = InputRow(ImpColLoc(j))
                        Else
                            TNew.LastLoginDate = CDate(tmp)
                        End If

                    End If
                Case 13
                    TNew.DID = CInt(tmp)
                Case 14
                    TNew.NickName = tmp
                Case -1  ' key field so skip
            End Select

        Catch ex As Exception
            ' If the user answers No, the method returns False and the import stops. If the user
            ' answers Yes, the method returns True.
            If MessageBox.Show("Import Problem: " + ex.Message + vbCrLf + vbCrLf +
                    "Do you want to continue the Importing " + ListName + "?", "Import Problem",
                 MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return False
        End Try
        Return True
    End Function
End Class
