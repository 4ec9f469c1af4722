#Region "Imports statements"
Imports SqlClient
#End Region

''' <summary>
''' List of players for one season, filled by importing input rows column by column; teams and
''' school/clubs named in a row are created when they are not already in the lists.
''' </summary>
Public Class clsPlayers
    Inherits clsItems

    Dim P As clsPlayer = Nothing
    Public PNew As clsPlayer        'New player just created
    Dim NSchClubsAlreadyExist As Integer
    Dim NSchClubsAdded As Integer
    Dim SchClubAddMess As String = ""
    Dim MessSchClubsAdded As String = ""
    Dim NTeamsAlreadyExist As Integer
    Dim NTeamsAdded As Integer
    Dim TeamAddMess As String = ""
    Dim MessTeamsAdded As String = ""

    Public Sub New()
        ListName = "Players"
        LimMax = 10
        SetCols()
    End Sub
    ''' <summary>
    ''' Set defaults for a new record
    ''' </summary>
    Public Overrides Sub SetNewRecordDefaults(ID As Integer)
        ' When ID is not in the list, PNew keeps whatever player it last held, and that player
        ' receives the defaults.
        If oItems.Contains(ID) Then
            PNew = oItems(ID)
        End If
        If PNew IsNot Nothing Then
            PNew.Firstname = "(new)"
            PNew.State = DBPrefs.gState
            PNew.Password = DBPrefs.strDefRefIntPassword
        End If
    End Sub
    ''' <summary>
    ''' Set the columnn names to be imported from the Input file that make-up new default table row.
    ''' </summary>
    ''' <remarks>Position in string array corresponds to positions of input file.</remarks>
    Public Overrides Sub SetCols()
        ' ReDim takes an upper bound, so 23 gives indexes 0 to 23, which is 24 columns. The
        ' positions below must match the Case numbers in SetFieldValue.
        NImpCols = 23
        ReDim ImpColNames(NImpCols)
        ReDim ImpColLoc(NImpCols)
        ImpColNames(0) = "Player_ID"
        ImpColNames(1) = "TeamName"
        ImpColNames(2) = "SchClubName"
        ' For sources other than DSrc.AccessSS, column 2 is looked up under the organisation type
        ' name from the preferences. The player field it fills is the same.
        If DBPrefs IsNot Nothing And ImpDataSrc <> DSrc.AccessSS Then
            ImpColNames(2) = DBPrefs.strOrgType
        End If
        ImpColNames(3) = "Firstname"
        ImpColNames(4) = "Lastname"
        ImpColNames(5) = "StreetAddr"
        ImpColNames(6) = "City"
        ImpColNames(7) = "State"
        ImpColNames(8) = "Zip"
        ImpColNames(9) = "Homephone"
        ImpColNames(10) = "WorkPhone"
        ImpColNames(11) = "CellPhone"
        ImpColNames(12) = "StartDate"
        ImpColNames(13) = "ActiveFlag"
        ImpColNames(14) = "PlyrPosition"
        ImpColNames(15) = "Class"
        ImpColNames(16) = "Email"
        ImpColNames(17) = "InternetPassword"
        ImpColNames(18) = "Image_Content"
        ' Must equal the index of Image_Content. SetFieldValue lets this column through when blank
        ' and reads its bytes from the raw row.
        ImageColNum = 18
        ImpColNames(19) = "LastLoginDate"
        ImpColNames(20) = "DID"
        ImpColNames(21) = "BirthDate"
        ImpColNames(22) = "League"
        ImpColNames(23) = "NickName"
    End Sub
    ''' <summary>'
    ''' Delete all players from the database.
    ''' </summary>
    Public Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then
            Return False
        Else
            ' Only rows of the current Chp_ID are removed. The list is then reloaded so memory
            ' matches the table.
            Dbo.GenNonQuerySql("Delete from RS_Players Where Chp_ID=" & Chp_ID.ToString)
            GetItemsFromDB()
            Return True
        End If
    End Function
    Public Overrides Function GetNewItem() As clsItem
        PNew = GetItemOfType()
        INew = PNew
        Return PNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsPlayer()
    End Function
    ''' <summary>
    ''' Return the sql string to access the items database table.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function DBSql(Db As RSCode.clsDbo) As String
        Dim strA As String
        ' Left joins keep players that have no club or team. SchClubName and TeamName are then
        ' null.
        strA = "Select P.*,S.SchClubName,(" & Db.SqlTeamName("S", "T", NSchClubsUsed, NLeaguesUsed) & ") as TeamName" &
            " from ((RS_Players P left join RS_SchClubs S on P.SchClub_ID=S.SchClub_ID)" &
            " left join RS_Teams T on P.Team_ID=T.Team_ID)" &
            " Where P.Chp_ID=" & Chp_ID2.ToString
        Return strA
    End Function
    ''' <summary>
    ''' SetFieldValue - set the value of field j, given the text value input.
    ''' </summary>
    ''' <param name="j">Column Number of the column to which value is to be assigned.</param>
    ''' <param name="tmp">Input text value.</param>
    ''' <param name="IDinDb2">ID of item in database being updated.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Dim Image_Stream As IO.MemoryStream = New IO.MemoryStream
        Try
            Dim TeamName As String = ""
            ' Column 23 must still run when blank, because it is where a team is built from club,
            ' league and nickname.
            If tmp.Length = 0 And j <> ImageColNum And j <> 23 Then
                Return True                'Only Image and NickName are allowed to be blank
            End If
            Select Case j
                ' This is an implicit string-to-integer conversion. Non-numeric text throws and
                ' ends up at the Yes/No prompt below.
                Case 0 : IDinDb2 = tmp
                Case 1 : ImportTeamName(tmp, T)
                    PNew.Team_ID = T.ID
                Case 2 : If tmp.Length > 0 Then
                        XSchClubs.FindItemWithText(tmp, S)
                        ' ItemID 0 means no club matched the text, so one is added before its ID
                        ' is copied to the player.
                        If S.ItemID = 0 Then
                            S = New clsSchClub
                            S.ItemID = 0
                            S.Name = tmp
                            XSchClubs.SNew = S
                            XSchClubs.AddItem(S, NSchClubsAlreadyExist, SchClubAddMess, NSchClubsAdded, MessSchClubsAdded, False)
                            blnSchClubsChanged = True
                        End If
                        PNew.SchClub_ID = S.ItemID
                    End If
                Case 3 : PNew.Firstname = tmp
                Case 4 : PNew.Lastname = tmp
                Case 5 : PNew.StreetAddr = tmp
                Case 6 : PNew.City = tmp
                Case 7 : PNew.State = tmp
                Case 8 : PNew.Zip = tmp
                Case 9 : PNew.HomePhone = tmp
                Case 10 : PNew.WorkPhone = tmp
                Case 11 : PNew.CellPhone = tmp
                Case 12 : PNew.StartDate = tmp
                Case 13 : PNew.ActiveFlag = tmp
                Case 14 : PNew.PlyrPosition = tmp
                Case 15 : PNew.Clss = tmp
                Case 16 : PNew.Email = tmp
                Case 17 : PNew.Password = tmp
                Case 18 'do when j=ImageColNum
                    ' The bytes come straight from the input row, not from tmp, because an image
                    ' cannot pass through a text value.
                    If ImpDataSrc = DSrc.AccessSS And DBPrefs.bImportExportImages Then              'Note: importing uses same pref as exporting.
                        If InputRow(ImpColLoc(j)) IsNot DBNull.Value Then
                            PNew.Image_Bytes = InputRow(ImpColLoc(j))
                            If PNew.Image_Bytes.Length > 0 Then
                                Image_Stream = New IO.MemoryStream(PNew.Image_Bytes.Length)
                                Image_Stream.Write(PNew.Image_Bytes, 0, PNew.Image_Bytes.Length)
                            End If
                        End If
                    End If
                Case 19 : If tmp.Length > 0 Then
                        If ImpDataSrc = DSrc.AccessSS Then
                            ' Access sources hand over the typed cell value rather than its text
                            ' form.
                            PNew.LastLoginDate = InputRow(ImpColLoc(j))
                        Else
                            PNew.LastLoginDate = tmp
                        End If
                    End If
                Case 20 : PNew.DID = tmp
                Case 21 : PNew.BirthDate = tmp
                Case 22 : PNew.League = tmp
                Case 23 : PNew.NickName = tmp
                    ' Columns are applied in ascending order, so team (1), club (2) and league
                    ' (22) are already set here. With no team but a known club, a name such as
                    ' "Mets;Major;13-14" is composed and imported as a team.
                    If PNew.Team_ID = 0 And PNew.SchClub_ID > 0 Then
                        S = New clsSchClub
                        S.GetFromDB(PNew.SchClub_ID)
                        TeamName = S.Name & ";" & PNew.League & ";" & PNew.NickName
                        ImportTeamName(TeamName, T)
                        PNew.Team_ID = T.ID
                    End If
            End Select
        Catch ex As Exception
            ' No returns False and the caller stops importing. Yes returns True, and this field is
            ' left as it was.
            If MessageBox.Show("Import Problem: " & ex.Message & vbCrLf & vbCrLf & "Do you want to continue the Importing " & ListName & "?",
                               "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Set Team_ID member of PNew based upon Teamname in imported record string.  
    ''' Create a Team & School/Club entry for this player if needed.
    ''' </summary>
    ''' <param name="tmp">Ex:   "Mets;Major;13-14"</param>
    ''' <remarks>SchoolClub Name is first; League Name is second; and Team Name is third in TeamName string.</remarks>
    Public Sub ImportTeamName(tmp As String, ByRef T As clsTeam)
        ' When the text matches an existing team, T is that team and nothing is created. Otherwise
        ' a team, and if needed a club, is built from the text.
        Dim split As String()
        Dim SchClubName As String = ""              '"Mets"
        Dim tmp2 As String = ""                     'League name built up from the end of the team name
        Dim x As Integer
        Dim i As Integer
        Dim blnLeaguefound As Boolean = False
        Dim blnSemiColon As Boolean = False

        XTeams.FindItemWithText(tmp, T)
        If T.ID = 0 Then
            'Team not found, create a new team
            T = New clsTeam
            T.ItemID = 0
            S = New clsSchClub
            S.ItemID = 0
            ' Semicolon form is positional: club;league;nickname. Missing parts stay unset and
            ' parts after the third are ignored. For example "Mets;Major" gives club Mets and
            ' league Major.
            If tmp.Contains(";") Then                    'Is this a semi-colon delimited string
                blnSemiColon = True                     'Yes - Use semi-colons only to separate SchClubName;League;NickName
                'If yes, then separate TeamName into SchClubName & nickname and find SchClub_ID in SchClub database
                split = tmp.Split(";")
                If split.Length >= 1 Then SchClubName = split(0)
                If split.Length >= 2 Then T.League = split(1)
                If split.Length >= 3 Then T.NickName = split(2)
                XSchClubs.FindItemWithText(SchClubName, S)
            Else
                'Not Semi-colon delimited.
                split = tmp.Split()
                'Create team and school/club - but check if league exists.
                If split.Length >= 1 Then
                    If blnSemiColon Then                                                            'Semi-colon as delimiter
                        XSchClubs.FindItemWithText(SchClubName, S)
                    Else
                        'Now, try out 1 through length-2 words loking for a match
                        'Look for school club. Progressivley remove one word at a time starting from the front.
                        For i = 0 To split.Length - 2
                            ' Tries the first i+1 words as a club name, shortest first, up to all
                            ' but the last word. For example "Mets Major Blue" tries "Mets", then
                            ' "Mets Major". The first match wins. A one-word name tries nothing.
                            SchClubName = ""
                            For x = 0 To i
                                SchClubName = SchClubName & split(x) & " "
                            Next
                            SchClubName = SchClubName.Trim
                            If XSchClubs.FindItemWithText(SchClubName, S) Then Exit For
                        Next
                    End If
                    'Look for league.  Try removing one word at a time from the end until text matches a league.
                    If S.ItemID = 0 Then
                        'No SchoolClub found
                        blnLeaguefound = False
                        ' Tries a growing run of words from the end against the leagues of
                        ' existing teams, ignoring case. For example "Mets Major" tries "Major",
                        ' then "Mets Major".
                        For i = split.Length - 1 To 0 Step -1               'Find out how many words at end of string are the name of a league.
                            tmp2 = ""
                            For x = i To split.Length - 1
                                tmp2 = tmp2 & split(x) & " "        'build up league name from end of string.
                            Next
                            tmp2 = tmp2.Trim
                            For Each kvp As DictionaryEntry In XTeams.oItems
                                If CType(kvp.Value, clsTeam).League.ToUpper = tmp2.ToUpper Then
                                    blnLeaguefound = True
                                    Exit For
                                End If
                            Next
                            If blnLeaguefound Then Exit For
                        Next
                    End If
                    If S.ItemID = 0 Then
                        If blnLeaguefound Then
                            ' Replace removes every occurrence of the league text. When the whole
                            ' name was a league, the club takes the league name.
                            SchClubName = tmp.Replace(tmp2, "").Trim
                            If SchClubName.Length = 0 Then
                                SchClubName = tmp2
                            End If
                        Else
                            'do not have "league".  Default to first 'word' in TeamName
                            SchClubName = split(0)
                        End If
                    End If
                End If
            End If
            ' Reached when no route found an existing club, so the club is created and its ID
            ' given to the team.
            If S.ItemID = 0 Then
                S = New clsSchClub
                S.ItemID = 0
                S.Name = SchClubName
                XSchClubs.AddItem(S, NSchClubsAlreadyExist, SchClubAddMess, NSchClubsAdded, MessSchClubsAdded, False)
                blnSchClubsChanged = True
            End If
            T.SchClubID = S.ItemID
            ' In the space-separated form the league is the text left after removing the club
            ' name. For example "Mets Major" with club "Mets" gives "Major". If nothing is left,
            ' the league equals the club name.
            If Not blnSemiColon Then
                If split.Length >= 1 Then
                    'Note:  'league is rest of name after SchClubName is removed.
                    T.League = tmp.Replace(SchClubName, "").Trim
                    If T.League.Length = 0 Then T.League = SchClubName
                End If
            End If
            ' The counts and messages are class fields, so they accumulate over the whole import.
            XTeams.AddItem(T, NTeamsAlreadyExist, TeamAddMess, NTeamsAdded, MessTeamsAdded, False)
            blnTeamsChanged = True
        End If
    End Sub
End Class
