''' <summary>
''' Holds a chapter's game sites from RS_Sites and supplies the site-specific pieces the clsItems
''' base class calls for: the load query, a blank new item, the import column names and per-column
''' assignment into SiNew. Import runs SetCols first, which names the columns and clears the club
''' counters, then SetFieldValue for each column, adding unknown school clubs to XSchClubs along the
''' way. Lookups scan oItems by GameSite text. ChkUniqueGameSiteNames renames and saves duplicate
''' names so that those lookups can find a single match.
''' </summary>
Public Class clsSites
    Inherits clsItems
    Private Si As clsSite
    Public SiNew As clsSite
    Public Sub New()
        ListName = "Sites"
    End Sub
    ''' <summary>
    ''' Walks oItems in enumeration order. The first site with a given trimmed name keeps it, and
    ''' each later one gets the lowest unused counter appended. Example: three sites named "Field"
    ''' stay "Field", then become "Field1" and "Field2", since the third tries "Field" and "Field1"
    ''' first. ArrayList.Contains makes the comparison case-sensitive. The user is asked once, on
    ''' the first duplicate, and answering No stops the method before anything is saved.
    ''' </summary>
    Public Sub ChkUniqueGameSiteNames()

        Dim tCalSiteNames As New ArrayList
        Dim tSite As clsSite
        Dim tCalSiteName As String
        Dim CalSiteNameNumTimes As Integer
        Dim DontAskAgain As Boolean

        For Each de As DictionaryEntry In oItems
            tSite = de.Value
            tCalSiteName = tSite.GameSite.Trim
            CalSiteNameNumTimes = 0
            Do While tCalSiteNames.Contains(tCalSiteName)
                If Not DontAskAgain Then
                    If MessageBox.Show("Ref Scheduler GameSites Names should be unique.  They are not in this database chapter:" + vbCrLf + vbCrLf +
                                       "Database: " + Dbo.DbName + vbCrLf +
                                       "Chapter: " + Chapter_Code + vbCrLf + vbCrLf +
                                       "Do you want Ref Scheduler to make the GameSites Names unique?",
                                       "Ref Scheduler Database Update",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                    DontAskAgain = True
                End If
                CalSiteNameNumTimes += 1
                tCalSiteName = tSite.GameSite.Trim + CalSiteNameNumTimes.ToString
            Loop
            ' Only renamed sites are written back, so a kept name is not saved in its trimmed
            ' form.
            If CalSiteNameNumTimes > 0 Then
                tSite.GameSite = tCalSiteName
                tSite.SavetoDB()
            End If
            tCalSiteNames.Add(tCalSiteName)
        Next
    End Sub

    ''' <summary>
    ''' SiNew is replaced only when ID is a key in oItems. Otherwise whatever SiNew already holds
    ''' receives the placeholder name.
    ''' </summary>
    Public Overrides Sub SetNewRecordDefaults(ID As Integer)
        If oItems.Contains(ID) Then
            SiNew = oItems(ID)
        End If
        If SiNew IsNot Nothing Then
            SiNew.GameSite = "(new)"
        End If
    End Sub
    ''' <summary>
    ''' Removes the chapter's sites and their site-based distance and time rows, and detaches its
    ''' games by setting Site_ID to 0, then reloads the now empty list.
    ''' </summary>
    Public Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then Return False
        Dbo.GenNonQuerySql("Delete from RS_Sites Where Chp_ID=" + Chp_ID.ToString)
        Dbo.GenNonQuerySql("Delete from RS_DistTime Where Site_ID>0 and Chp_ID=" + Chp_ID.ToString) ' clear out Game related Distance and Times
        Dbo.GenNonQuerySql("Update RS_Games Set Site_ID=0 Where Chp_ID=" + Chp_ID.ToString)
        GetItemsFromDB()
        Return True
    End Function
    ''' <summary>
    ''' Matches GameSite ignoring case, and a site with SchClubID 0 matches any club. Item and the
    ''' Si field follow each site examined, so on a hit Item is the match. On a miss Item becomes
    ''' the entry under key 0 when the list has entries.
    ''' </summary>
    Public Function FindSiteWithTextWithinSchClubID(ByVal text As String, ByRef Item As clsItem, ByVal SchClubID As Integer) As Boolean
        For Each de As DictionaryEntry In oItems
            Si = CType(de.Value, clsSite)
            Item = Si
            If Si.GameSite.ToUpper = text.ToUpper _
                And (Si.SchClubID = 0 Or Si.SchClubID = SchClubID) Then
                Return True
            End If
        Next
        If oItems.Count > 0 Then Item = CType(oItems(0), clsItem)
        Return False
    End Function

    ''' <summary>
    ''' Needs exactly one exact, case-sensitive GameSite match. Any other count, zero or several,
    ''' shows the message and returns False, with Item set to the entry under key 0 when the list
    ''' has entries.
    ''' </summary>
    Public Function FindItemWithGameSiteText(GameSite As String, ByRef Item As clsSite) As Boolean

        Dim LastItemFound As clsSite = Nothing
        Dim NumFound As Integer = 0

        For Each de As DictionaryEntry In oItems
            Item = CType(de.Value, clsSite)
            If Item.GameSite = GameSite Then
                NumFound += 1
                LastItemFound = Item
            End If
        Next
        If NumFound = 1 Then
            Item = LastItemFound
            Return True
        End If
        MessageBox.Show("Calendar GameSite Name '" + GameSite + "' is not unique.  GameSite Name must be unique in order to email or save Calendar.",
                        "GameSite Name is not Unique", MessageBoxButtons.OK, MessageBoxIcon.Information)
        If oItems.Count > 0 Then Item = CType(oItems(0), clsSite)
        Return False
    End Function

    Dim NSchClubsAlreadyExist As Integer = 0
    Dim NSchClubsAdded As Integer
    Dim SchClubAddMess As String = ""
    Dim MessSchClubsAdded As String = ""
    ''' <summary>
    ''' Clears the club-import counters that SetFieldValue passes to XSchClubs.AddItem. It then
    ''' sizes both arrays to NImpCols + 1 slots, indexes 0 to 4. Column 1 takes its header from
    ''' DBPrefs.strOrgType unless ImpDataSrc is DSrc.AccessSS.
    ''' </summary>
    Public Overrides Sub SetCols()
        NSchClubsAlreadyExist = 0
        NSchClubsAdded = 0
        SchClubAddMess = ""
        MessSchClubsAdded = ""

        NImpCols = 4 ' number of Imp columns
        ReDim ImpColNames(NImpCols) ' size arrays
        ReDim ImpColLoc(NImpCols)

        ImpColNames(0) = "Site_ID"
        ImpColNames(1) = "SchClubName"
        If DBPrefs IsNot Nothing And ImpDataSrc <> DSrc.AccessSS Then
            ImpColNames(1) = DBPrefs.strOrgType
        End If
        ImpColNames(2) = "GameSite"
        ImpColNames(3) = "GameSiteAddress"
        ImpColNames(4) = "DID"

    End Sub
    Public Overrides Function GetNewItem() As clsItem
        SiNew = CType(GetItemOfType(), clsSite)
        INew = SiNew
        Return SiNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsSite
    End Function
    ''' <summary>
    ''' The left join keeps sites that have no club row, giving them a null SchClubName.
    ''' </summary>
    Public Overrides Function DBSql(ByVal Db As RSCode.clsDbo) As String
        Dim sql As String
        sql = "Select Si.*,SchClubName from RS_Sites Si left join RS_SchClubs S on Si.SchClub_ID=S.SchClub_ID " _
        + "Where Si.Chp_ID=" + Chp_ID2.ToString
        Return sql
    End Function

    ''' <summary>
    ''' j indexes ImpColNames, and column 0 only hands the stored key back through IDinDb2. In
    ''' column 1, an S whose ItemID is 0 after the lookup is treated as an unknown club: it is
    ''' built, added through XSchClubs.AddItem and flagged in blnSchClubsChanged, and SiNew then
    ''' takes S.ItemID. An empty name leaves SchClubID untouched.
    ''' </summary>
    Public Overrides Function SetFieldValue(j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Try
            Select Case j
                Case 0
                    IDinDb2 = CInt(tmp)
                Case 1
                    If tmp.Length > 0 Then
                        XSchClubs.FindItemWithText(tmp, S)
                        If S.ItemID = 0 Then
                            S = New clsSchClub
                            S.ItemID = 0
                            S.Name = tmp
                            XSchClubs.SNew = S
                            XSchClubs.AddItem(S, NSchClubsAlreadyExist, SchClubAddMess, NSchClubsAdded, MessSchClubsAdded, False)
                            blnSchClubsChanged = True
                        End If
                        SiNew.SchClubID = S.ItemID
                    End If
                Case 2
                    SiNew.GameSite = tmp
                Case 3
                    SiNew.GameSiteAddress = tmp
                Case 4
                    SiNew.DID = CInt(tmp)

                Case -1  ' key field so skip
            End Select

        Catch ex As Exception
            ' If the user answers No, the method returns False and the import stops. If the user
            ' answers Yes, execution falls through to return True.
            If MessageBox.Show("Import Problem: " + ex.Message + vbCrLf + vbCrLf +
                    "Do you want to continue the Importing " + ListName + "?", "Import Problem",
                 MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return False
        End Try
        Return True
    End Function
End Class
