

''' <summary>
''' Holds the games of one championship and ties each game to its referee assignments in XAsss.
''' Assignment keys are derived from game IDs, so deleting or clearing games also clears those
''' assignments. For import, SetCols resets the counters and names 52 columns. SetFieldValue fills
''' the game held in GNew column by column, using the same indexes as those names, and creates any
''' missing team, club, league, site or referee along the way. AddItem then skips games that
''' duplicate an existing home, visitor and time, and writes the rest. DBSql builds a query
''' returning one row per game, whose column aliases largely match the import names.
''' </summary>
Public Class clsGames
    Inherits clsItems
    ''' <summary>
    ''' Used as the loop variable in AddItem; Remove and IsOkToAddtoDB declare their own local G
    ''' instead.
    ''' </summary>
    Dim G As clsGame
    ''' <summary>
    ''' The game currently being built. GetNewItem sets it, SetNewRecordDefaults may set it, and
    ''' every SetFieldValue case writes into it.
    ''' </summary>
    Public GNew As clsGame

    ''' <summary>
    ''' Each group of four fields holds a count of existing records, a count of added records and
    ''' two message strings for one kind of record. SetCols zeroes all of them, and the site, club,
    ''' league and team groups are passed ByRef to the matching list's AddItem.
    ''' </summary>
    Dim NRefsAlreadyExist As Integer
    Dim NRefsAdded As Integer
    Dim RefAddMess As String = ""
    Dim MessRefsAdded As String = ""
    Dim NSchClubsAlreadyExist As Integer
    Dim NSchClubsAdded As Integer
    Dim SchClubAddMess As String = ""
    Dim MessSchClubsAdded As String = ""

    Dim NLeaguesAlreadyExist As Integer
    Dim NLeaguesAdded As Integer
    Dim LeagueAddMess As String = ""
    Dim MessLeaguesAdded As String = ""

    Dim NTeamsAlreadyExist As Integer
    Dim NTeamsAdded As Integer
    Dim TeamAddMess As String = ""
    Dim MessTeamsAdded As String = ""

    Dim NSitesAlreadyExist As Integer
    Dim NSitesAdded As Integer
    Dim SiteAddMess As String = ""
    Dim MessSitesAdded As String = ""

    Public Sub New()
        MyBase.New()
        ListName = "Games"
        ' Cap on the number of games in the limited version; AddItem checks it.
        LimMax = 50
    End Sub

    Public Overrides Sub SetNewRecordDefaults(ID As Integer)
        ' If ID is not in the list, GNew keeps whatever object it already held, and the method
        ' stops only when that is Nothing.
        If oItems.Contains(ID) Then GNew = oItems(ID)
        If GNew Is Nothing Then Exit Sub
        GNew.Status = "On"
        GNew.Winner = "N"
        GNew.NumberRefs = DBPrefs.DefNumberRefs
        GNew.HRFee = DBPrefs.DefHRFee
        GNew.RefFee = DBPrefs.DefRefFee
        ' Pay slot 1 takes the head referee fee and slots 2 to 6 take the ordinary referee fee.
        GNew.Pay(1) = DBPrefs.DefHRFee
        For i = 2 To 6
            GNew.Pay(i) = DBPrefs.DefRefFee
        Next
        Try
            ' Joins tomorrow's date with the preferred game-time text. If CDate cannot parse the
            ' result, the game is set to 18:00 tomorrow.
            GNew.GameDate = CDate(Today.AddDays(1).ToShortDateString & " " & DBPrefs.strGameTime)
        Catch
            GNew.GameDate = Today.AddDays(1).AddHours(18)
        End Try
    End Sub
    Public Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then Return False
        ' Removes every game and assignment row for the current Chp_ID, then reloads both lists so
        ' memory matches the database.
        Dbo.GenNonQuerySql("Delete from RS_Games Where Chp_ID=" & Chp_ID.ToString)
        Dbo.GenNonQuerySql("Delete from RS_RefGame Where Chp_ID=" & Chp_ID.ToString)
        GetItemsFromDB()
        XAsss.GetItemsFromDB()
        Return True
    End Function

    Public Overrides Function Remove(ByVal ID As Integer) As Boolean
        If NoWrite() Then Return False
        Dim G As clsGame
        Try
            If oItems.Contains(ID) Then
                G = oItems(ID)
                For i = 1 To 6
                    ' Assignment keys are the game ID times 10 plus the position. For example,
                    ' game 42 owns keys 421 to 426, and these are removed before the game itself.
                    Dim idA = ID * 10 + i
                    If XAsss.oItems.Contains(idA) Then XAsss.Remove(idA)
                Next
                MyBase.Remove(ID)
            End If
        Catch ex As Exception
            ' G is set only when the ID was found, so the message shows the game's DID in that
            ' case and the raw ID otherwise.
            If G IsNot Nothing Then MessageBox.Show("Error deleting Game GID: " & G.DID.ToString & vbCrLf & ex.Message) _
                Else MessageBox.Show("Error deleting Game_ID: " & ID.ToString & vbCrLf & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Public Overrides Function IsOkToAddtoDB(ByRef Item As clsItem, ByRef Msg As String) As Boolean
        Dim HomeTeam As String = "", VisTeam As String = "", OK As Boolean = True, G As clsGame, gf As clsGame
        G = Item
        ' A conflict needs an exactly equal GameDate, date and time together. The loop reports
        ' only the first clash, checking the home team before the visitor.
        For Each de As DictionaryEntry In oItems
            gf = de.Value
            If gf.GameDate = G.GameDate Then
                ' A team ID of 0 means no team and is never checked for conflicts.
                If G.Home_ID <> 0 And (gf.Home_ID = G.Home_ID Or gf.Visitor_ID = G.Home_ID) Then
                    HomeTeam = "Home Team "
                    ' Uses the generic label when the team ID is missing from XTeams.
                    If XTeams.oItems.Contains(G.Home_ID) Then HomeTeam = CType(XTeams.oItems(G.Home_ID), clsTeam).Text
                    Msg &= "Team: " & HomeTeam & " has a Schedule conflict." & vbCrLf
                    OK = False : Exit For
                ElseIf G.Visitor_ID <> 0 And (gf.Home_ID = G.Visitor_ID Or gf.Visitor_ID = G.Visitor_ID) Then
                    VisTeam = "Visiting Team "
                    If XTeams.oItems.Contains(G.Visitor_ID) Then VisTeam = CType(XTeams.oItems(G.Visitor_ID), clsTeam).Text
                    Msg &= "Team: " & VisTeam & " has a Schedule conflict." & vbCrLf
                    OK = False : Exit For
                End If
            End If
        Next
        ' The '(new)' name check runs only when no schedule conflict was found.
        If OK And Item.TextA = "(new)" Then
            Msg &= "Item Name cannot be '(new)'." : OK = False
        End If
        Return (OK)
    End Function

    Public Overrides Sub SetCols()
        NRefsAlreadyExist = 0
        NRefsAdded = 0
        RefAddMess = ""
        MessRefsAdded = ""
        NSchClubsAlreadyExist = 0
        NSchClubsAdded = 0
        SchClubAddMess = ""
        MessSchClubsAdded = ""
        NLeaguesAlreadyExist = 0
        NLeaguesAdded = 0
        LeagueAddMess = ""
        MessLeaguesAdded = ""
        NTeamsAlreadyExist = 0
        NTeamsAdded = 0
        TeamAddMess = ""
        MessTeamsAdded = ""
        NSitesAlreadyExist = 0
        NSitesAdded = 0
        SiteAddMess = ""
        MessSitesAdded = ""

        ' ReDim takes an upper bound, so both arrays get 52 slots, indexes 0 to 51.
        NImpCols = 51
        ReDim ImpColNames(NImpCols), ImpColLoc(NImpCols)
        ' The index of each name must equal the matching Case in SetFieldValue. Reordering one
        ' without the other puts values into the wrong fields.
        ImpColNames(0) = "Game_ID"
        ImpColNames(1) = "HomeTeam"
        ImpColNames(2) = "Visitors"
        ImpColNames(3) = "GameDate"
        ImpColNames(4) = "GameTime"
        ImpColNames(5) = "NumberRefs"
        ImpColNames(6) = "Status"
        ImpColNames(7) = "GameSite"
        ImpColNames(8) = "Score"
        ImpColNames(9) = "Winner"
        ImpColNames(10) = "HRFee"
        ImpColNames(11) = "RefFee"
        ImpColNames(12) = "Ref1"
        ImpColNames(13) = "Ref2"
        ImpColNames(14) = "Ref3"
        ImpColNames(15) = "Ref4"
        ImpColNames(16) = "Ref5"
        ImpColNames(17) = "Ref6"
        ImpColNames(18) = "GameSiteAddress"
        ImpColNames(19) = "Comments"
        ImpColNames(20) = "DID"
        ImpColNames(21) = "Ref1DT"
        ImpColNames(22) = "Ref2DT"
        ImpColNames(23) = "Ref3DT"
        ImpColNames(24) = "Ref4DT"
        ImpColNames(25) = "Ref5DT"
        ImpColNames(26) = "Ref6DT"
        ImpColNames(27) = "Ref1DM"
        ImpColNames(28) = "Ref2DM"
        ImpColNames(29) = "Ref3DM"
        ImpColNames(30) = "Ref4DM"
        ImpColNames(31) = "Ref5DM"
        ImpColNames(32) = "Ref6DM"
        ImpColNames(33) = "Ref1TT"
        ImpColNames(34) = "Ref2TT"
        ImpColNames(35) = "Ref3TT"
        ImpColNames(36) = "Ref4TT"
        ImpColNames(37) = "Ref5TT"
        ImpColNames(38) = "Ref6TT"
        ImpColNames(39) = "Ref1TS"
        ImpColNames(40) = "Ref2TS"
        ImpColNames(41) = "Ref3TS"
        ImpColNames(42) = "Ref4TS"
        ImpColNames(43) = "Ref5TS"
        ImpColNames(44) = "Ref6TS"
        ImpColNames(45) = "Pay1"
        ImpColNames(46) = "Pay2"
        ImpColNames(47) = "Pay3"
        ImpColNames(48) = "Pay4"
        ImpColNames(49) = "Pay5"
        ImpColNames(50) = "Pay6"
        ImpColNames(51) = "GameType"
    End Sub
    Public Overrides Function GetNewItem() As clsItem
        ' Points the base INew at the same fresh game, so both refer to one object.
        GNew = GetItemOfType()
        INew = GNew : Return GNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return (New clsGame)
    End Function
    ''' <summary>
    ''' j is the column index and tmp the raw cell text. Any exception asks the user whether to
    ''' continue: No returns False, Yes returns True and leaves that field unchanged.
    ''' </summary>
    Public Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Dim dtTime As Date, kk As Integer
        Try
            Select Case j
                ' The source row's ID goes back through IDinDb2 and is not stored on the game.
                Case 0 : IDinDb2 = CInt(tmp)
                ' ImportTeamName leaves the found or new team in T, and its ItemID becomes the
                ' home or visitor ID.
                Case 1, 2 : ImportTeamName(tmp, T)
                    If j = 1 Then GNew.Home_ID = T.ItemID Else GNew.Visitor_ID = T.ItemID
                Case 3
                    Try
                        ' First tries the exact preferred format with invariant culture, then any
                        ' date IsDate accepts. If both fail, GameDate keeps its earlier value.
                        GNew.GameDate = Date.ParseExact(tmp, Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Catch ex As Exception
                        If IsDate(tmp) Then GNew.GameDate = CDate(tmp)
                    End Try
                ' In a one-line If, every colon-separated statement depends on the condition. The
                ' time is added to GameDate, so date 3/5 with "7:15 PM" gives 3/5 19:15 only if
                ' GameDate was at midnight.
                Case 4 : If IsDate(tmp) Then dtTime = CDate(tmp) : GNew.GameDate = GNew.GameDate.AddHours(dtTime.Hour) : GNew.GameDate = GNew.GameDate.AddMinutes(dtTime.Minute)
                Case 5 : GNew.NumberRefs = tmp
                Case 6 : GNew.Status = tmp
                Case 7
                    ' A site is looked up only among the home team's club sites. An unknown name
                    ' becomes a new site, except the literal "hometeamsite" in any letter case.
                    If GNew.Home_ID > 0 And tmp.Length > 0 Then
                        T = XTeams.oItems(GNew.Home_ID)
                        S = XSchClubs.oItems(T.SchClubID)
                        XSites.FindSiteWithTextWithinSchClubID(tmp, Si, S.ID)
                        If Si.ID = 0 And tmp.ToLower <> "hometeamsite" Then
                            Si = New clsSite
                            Si.ItemID = 0
                            Si.SchClubID = S.ID
                            Si.GameSite = tmp : Si.GameSiteAddress = ""
                            XSites.AddItem(Si, NSitesAlreadyExist, SiteAddMess, NSitesAdded, MessSitesAdded, False)
                            blnSitesChanged = True
                        End If
                        GNew.Site_ID = Si.ItemID
                    Else
                        GNew.Site_ID = 0
                    End If
                Case 8 : GNew.Score = tmp
                Case 9 : GNew.Winner = tmp
                Case 10 : If tmp.Length > 0 Then GNew.HRFee = CDbl(tmp) Else GNew.HRFee = 0
                Case 11 : If tmp.Length > 0 Then GNew.RefFee = CDbl(tmp) Else GNew.RefFee = 0
                Case 12, 13, 14, 15, 16, 17
                    ' An empty cell or "none" leaves the slot unassigned. Columns 12 to 17 map to
                    ' slots 1 to 6, so Ref3 (column 14) fills slot 3.
                    If tmp.Length > 0 And tmp.ToLower <> "none" Then
                        R = FindAddRef(tmp, ISplitType)
                        kk = j - 11
                        GNew.AssRefs(kk) = R.ItemID
                    End If
                Case 18
                    ' An imported address fills only an existing site whose address is empty.
                    ' Underscores become spaces and the site is saved at once.
                    If GNew.Site_ID > 0 Then
                        Si = New clsSite() : Si.GetFromDB(GNew.Site_ID)
                        If Si.ID > 0 AndAlso Si.GameSiteAddress.Length = 0 Then
                            Si.GameSiteAddress = tmp.Replace("_", " ") : Si.SavetoDB() : blnSitesChanged = True
                        End If
                    End If
                Case 19 : GNew.Comments = tmp
                Case 20 : GNew.DID = tmp
                ' Each six-column block subtracts an offset to reach slots 1 to 6. For example,
                ' column 23 minus 20 gives slot 3, and column 41 minus 38 also gives slot 3.
                Case 21, 22, 23, 24, 25, 26 : kk = j - 20 : GNew.Distance_Text(kk) = tmp
                Case 27, 28, 29, 30, 31, 32 : kk = j - 26 : If tmp.Length > 0 Then GNew.Distance_Meters(kk) = CInt(tmp) Else GNew.Distance_Meters(kk) = 0
                Case 33, 34, 35, 36, 37, 38 : kk = j - 32 : GNew.Time_Text(kk) = tmp
                Case 39, 40, 41, 42, 43, 44 : kk = j - 38 : If tmp.Length > 0 Then GNew.Time_Seconds(kk) = CInt(tmp) Else GNew.Time_Seconds(kk) = 0
                Case 45, 46, 47, 48, 49, 50 : kk = j - 44
                    If tmp.Length > 0 Then GNew.Pay(kk) = CDbl(tmp) Else GNew.Pay(kk) = 0
                Case 51 : GNew.GameType = tmp
                ' Index -1 is accepted and changes nothing.
                Case -1
            End Select
        Catch ex As Exception
            If MessageBox.Show("Import Problem: " & ex.Message & vbCrLf & vbCrLf &
                               "Do you want to continue the Importing " & ListName & "?", "Import Problem",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Resolves a team name from the import, or creates the team. If needed it also creates its
    ''' club and, for small databases, a default league. Three text forms are handled:
    ''' semicolon-separated text, a bare name when few clubs and leagues exist, and free text split
    ''' into club and league words.
    ''' </summary>
    Public Sub ImportTeamName(ByVal tmp As String, ByRef T As clsTeam)
        XTeams.FindItemWithText(tmp, T)
        ' When the name is found or is "none", T stays as found and nothing is created.
        If T.ID = 0 And tmp.ToLower <> "none" Then
            T = New clsTeam() : T.ItemID = 0
            S = New clsSchClub() : S.ItemID = 0
            Dim Words As String()
            Dim tm As String = ""
            Dim tm2 As String = ""
            Dim Found As Boolean = False
            Dim Found2 As Boolean = False
            Dim TT As clsTeam = Nothing
            Dim L As clsLeague
            ' Form "Club;League;Nickname". For example, "Central;U12;Hawks" gives club Central,
            ' league U12 and nickname Hawks.
            If tmp.Contains(";") Then
                Words = tmp.Split(";"c)
                If Words.Length >= 1 Then tm = Words(0)
                If Words.Length >= 2 Then T.League = Words(1)
                If Words.Length >= 3 Then T.NickName = Words(2)
                XSchClubs.FindItemWithText(tm, S)
            ElseIf XSchClubs.oItems.Count <= 2 And XLeagues.oItems.Count <= 2 Then
                ' With exactly one club on file, a club named strOrgType plus "1" is added and the
                ' list reloaded. With two, that club is looked up instead.
                If XSchClubs.oItems.Count = 1 Then
                    S.Name = DBPrefs.strOrgType & "1"
                    XSchClubs.AddItem(S, NSchClubsAlreadyExist, SchClubAddMess, NSchClubsAdded, MessSchClubsAdded, False)
                    blnSchClubsChanged = True : XSchClubs.GetItemsFromDB()
                End If
                If XSchClubs.oItems.Count = 2 Then XSchClubs.FindItemWithText(DBPrefs.strOrgType & "1", S)
                T.SchClubID = S.ItemID
                L = New clsLeague
                If XLeagues.oItems.Count = 1 Then
                    L.League = "L1"
                    XLeagues.AddItem(L, NLeaguesAlreadyExist, LeagueAddMess, NLeaguesAdded, MessLeaguesAdded, False)
                    blnLeaguesChanged = True
                    XLeagues.GetItemsFromDB()
                End If
                If XSchClubs.oItems.Count = 2 Then XLeagues.FindItemWithText("L1", L)
                T.League = "L1" : T.NickName = tmp
                ' Builds the composite "club;league;name" text to look for an existing team. If
                ' one with an ID above 0 is found, it is returned without adding anything.
                Dim t2 As String = S.Name & ";" & T.League & ";" & tmp
                If XTeams.FindItemWithText(t2, TT) = True Then
                    T = TT
                    If T.ID > 0 Then Exit Sub
                End If

            Else
                Found2 = True
                ' Splits on whitespace and tries growing leading prefixes, stopping before the
                ' last word, until one matches a club. For "North High U14" it tries "North" and
                ' then "North High".
                Words = tmp.Split()
                If Words.Length >= 1 Then
                    For i As Integer = 0 To Words.Length - 2
                        tm = ""
                        For j As Integer = 0 To i : tm &= Words(j) & " " : Next : tm = tm.Trim
                        If XSchClubs.FindItemWithText(tm, S) = True Then Exit For
                    Next
                    ' With no club match, tries growing trailing suffixes against existing team
                    ' leagues, ignoring case: "U14" first, then "High U14", and so on.
                    If S.ItemID = 0 Then
                        Found = False
                        For i As Integer = Words.Length - 1 To 0 Step -1
                            tm2 = ""
                            For j As Integer = i To Words.Length - 1 : tm2 &= Words(j) & " " : Next : tm2 = tm2.Trim
                            For Each de As DictionaryEntry In XTeams.oItems
                                TT = CType(de.Value, clsTeam)
                                If TT.League.ToUpper = tm2.ToUpper Then Found = True : Exit For
                            Next
                            If Found = True Then Exit For
                        Next
                    End If
                    If S.ItemID = 0 Then
                        If Found Then
                            ' The club name is the text with the league removed, so "North High
                            ' U14" with league "U14" gives "North High". Without a league match,
                            ' the first word is the club.
                            tm = tmp.Replace(tm2, "").Trim
                            If tm.Length = 0 Then tm = tm2
                        Else
                            tm = Words(0)
                        End If
                    End If
                End If
            End If
            ' Any club still unresolved is created under the name chosen above.
            If S.ItemID = 0 Then
                S = New clsSchClub
                S.ItemID = 0
                S.Name = tm
                XSchClubs.AddItem(S, NSchClubsAlreadyExist, SchClubAddMess, NSchClubsAdded, MessSchClubsAdded, False)
                blnSchClubsChanged = True
            End If
            T.SchClubID = S.ItemID
            ' Only in the free-text form, the league is whatever remains after removing the club
            ' name. "North High U14" minus "North High" leaves "U14". If nothing remains, the
            ' league equals the club text.
            If Found2 AndAlso Words IsNot Nothing AndAlso Words.Length >= 1 Then
                T.League = tmp.Replace(tm, "").Trim
                If T.League.Length = 0 Then T.League = tm
            End If
            XTeams.AddItem(T, NTeamsAlreadyExist, TeamAddMess, NTeamsAdded, MessTeamsAdded, False)
            blnTeamsChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the assignment rows for one source game through Dbo2 and copies the flags, distance,
    ''' time and pay into slots by Pos. Positions above NumberRefs are ignored, and a flag is True
    ''' only for the value "Y".
    ''' </summary>
    Public Sub GetAssFlags(IDinDB2 As Integer, GNew As clsGame)
        Try
            Dr = Dbo2.GenGetReader("Select * from RS_RefGame Where Game_ID=" & IDinDB2.ToString)
            While Dr.Read
                If Not IsDBNull(Dr("Pos")) Then
                    Dim k = CInt(Dr("Pos"))
                    If k <= GNew.NumberRefs Then
                        If Not IsDBNull(Dr("Notified")) Then
                            GNew.NotfRefs(k) = IIf(Dr("Notified") = "Y", True, False)
                        End If
                        If Not IsDBNull(Dr("Confirmed")) Then
                            GNew.ConfRefs(k) = IIf(Dr("Confirmed") = "Y", True, False)
                        End If
                        If Not IsDBNull(Dr("ReminderSent")) Then
                            GNew.RemdRefs(k) = IIf(Dr("ReminderSent") = "Y", True, False)
                        End If
                        If Not IsDBNull(Dr("Paid")) Then
                            GNew.PaidRefs(k) = IIf(Dr("Paid") = "Y", True, False)
                        End If
                        GNew.Distance_Text(k) = IIf(IsDBNull(Dr("Distance_Text")), "", Dr("Distance_Text"))
                        GNew.Time_Text(k) = IIf(IsDBNull(Dr("Time_Text")), "", Dr("Time_Text"))
                        GNew.Distance_Meters(k) = IIf(IsDBNull(Dr("Distance_Meters")), 0, Dr("Distance_Meters"))
                        GNew.Time_Seconds(k) = IIf(IsDBNull(Dr("Time_Seconds")), 0, Dr("Time_Seconds"))
                        GNew.Pay(k) = IIf(IsDBNull(Dr("Pay")), 0.0, Dr("Pay"))
                    End If
                End If
            End While
            Dr.Close() : Dr.Dispose()
        Catch
        Finally
            If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        End Try
    End Sub

    Public Overrides Function AddItem(ByRef IAdd As clsItem, ByRef NAlreadyExist As Integer, ByRef Mess As String, ByRef NAdded As Integer, ByRef MessAdded As String, bNotify As Boolean) As Boolean
        Dim alreadyExist As Boolean = False, GAdd As clsGame
        GAdd = IAdd
        ' Only for the AccessSS source, pulls the assignment flags for IDinDB2 from the source
        ' database before the game is saved.
        If ImpDataSrc = DSrc.AccessSS Then GetAssFlags(IDinDB2, GAdd)
        For Each de As DictionaryEntry In oItems
            G = de.Value
            ' A duplicate needs the same home, visitor and exact GameDate, with both team IDs
            ' above 0. Games missing a team never count as duplicates.
            If G.Home_ID = GAdd.Home_ID And G.Visitor_ID = GAdd.Visitor_ID And G.GameDate = GAdd.GameDate And GAdd.Home_ID > 0 And GAdd.Visitor_ID > 0 Then
                alreadyExist = True : Exit For
            End If
        Next
        If alreadyExist = False Then
            ' The count is checked before adding. With LimMax 50 and 50 games present, a 51st is
            ' still added, and the next one is refused.
            If bLimitedVersion = False Or LimMax = 0 Or oItems.Count <= LimMax Then
                GAdd.bDistTimeAddrssChgd = False
                GAdd.AddtoDB(bNotify, bCreateNextDIDs)
                oAdd(GAdd) : NAdded += 1
                ' Lists the first 15 names and adds one "plus more..." line when the 16th arrives.
                If NAdded <= 15 Then MessAdded &= GAdd.Text & vbCrLf Else If NAdded = 16 Then MessAdded &= "plus more..." & vbCrLf
                blnGamesChanged = True : blnAsssChanged = True
            ElseIf bLimitedVersion = True Then
                ' The limit message appears once while bLimMaxInformed stays True. Returning False
                ' tells the caller the game was refused.
                If bLimMaxInformed = False Then MessageBox.Show("Maximum " & ListName & " allowed in the Limited version: " & LimMax.ToString, "Limited Version Maximum " & ListName & " Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                bLimMaxInformed = True : Return False
            End If
        Else
            NAlreadyExist += 1
            If NAlreadyExist <= 15 Then Mess &= GAdd.Text & vbCrLf Else If NAlreadyExist = 16 Then Mess &= "plus more..." & vbCrLf
        End If
        Return True
    End Function

    ''' <summary>
    ''' The query returns HomeTeam, Visitors, GameDate, GameTime and Ref1 to RefN columns using the
    ''' names SetCols expects. Dates and fees are formatted by the clsDbo helpers.
    ''' </summary>
    Public Overrides Function DBSql(ByVal Db As RSCode.clsDbo) As String
        Dim Ssql As String = "Select ", SWhereSql As String, sOrderSql As String, Ss As String, SFroms As String
        Ssql &= "G.Game_ID," & Db.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & " as HomeTeam," & Db.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed) &
            " as Visitors," & Db.SqlFormatDate("G.GameDate", 2) & " as GameDate," & Db.SqlFormatDate("G.GameDate", 3) & " as GameTime," &
            "NumberRefs, Status, GameSite, Score, Winner, Comments, G.DID, GameType," & Db.SqlCurrency("HRFee", DBPrefs.bPayAsCurrency) & " as HRFee," &
            Db.SqlCurrency("RefFee", DBPrefs.bPayAsCurrency) & " as RefFee"
        For i = 1 To DBPrefs.DefMaxRefs
            ' For each position, a Ref_ID of 0 yields the name 'None' and pay 0.0. Otherwise the
            ' name is "Lastname, Firstname" and the stored pay is used.
            Ssql &= "," & Db.Sqliif("RG" & i & ".Ref_ID=0", "'None'", "(R" & i & ".Lastname  + ', ' + R" & i & ".Firstname)") & " as Ref" & i & "," _
                & "RG" & i & ".Ref_ID as Ref" & i & "_ID" _
                & ",RG" & i & ".Distance_Text as Ref" & i & "DT" _
                & ",RG" & i & ".Distance_Meters as Ref" & i & "DM" _
                & ",RG" & i & ".Time_Text as Ref" & i & "TT" _
                & ",RG" & i & ".Time_Seconds as Ref" & i & "TS" _
                & "," & Db.Sqliif("RG" & i & ".Ref_ID=0", "0.0", "RG" & i & ".Pay") & " as Pay" & i
        Next

        Ss = " from "
        SFroms = "(((((RS_Games G left join RS_Teams T1 on G.Home_ID=T1.Team_ID) left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID) left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID) left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID) left join RS_Sites Si on G.Site_ID=Si.Site_ID) "
        For i = 1 To DBPrefs.DefMaxRefs
            ' Every join is wrapped in another pair of parentheses, and each position adds two
            ' joins: RS_RefGame as RGi, then RS_Refs as Ri.
            SFroms = "(" & SFroms & " left join RS_RefGame RG" & i & " on G.Game_ID=RG" & i & ".Game_ID)"
            SFroms = "(" & SFroms & " left join RS_Refs R" & i & " on RG" & i & ".Ref_ID=R" & i & ".Ref_ID)"
        Next

        ' Ties alias RGi to position i, or to no row at all. With DefMaxRefs 2, this gives
        ' "(RG1.Pos=1 or RG1.Pos Is Null) and (RG2.Pos=2 or RG2.Pos Is Null)", for games in
        ' Chp_ID2 only.
        SWhereSql = " Where G.Chp_ID=" & Chp_ID2.ToString & " and "
        For i = 1 To DBPrefs.DefMaxRefs
            SWhereSql &= "(RG" & i & ".Pos=" & i & " or RG" & i & ".Pos Is Null) "
            If i < DBPrefs.DefMaxRefs Then SWhereSql &= " and "
        Next
        sOrderSql = " Order by GameDate Asc "
        Return Ssql & Ss & SFroms & SWhereSql & sOrderSql
    End Function

End Class
