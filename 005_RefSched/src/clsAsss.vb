' Holds the referee assignments of the current championship and imports them from a tabular
' source. Each row goes column by column into a fresh game and assignment pair, and teams,
' school/clubs, sites and referees it names are looked up or created on the way. The referee data
' is then copied into the existing game with the same home team, visitor and date, or the new game
' is added carrying it. Assignment IDs are the game ID times ten plus the referee position, which
' UpdateGameAssignments relies on. The three distance/time methods recompute and save travel
' values for assignments selected by referee, site or home school/club.
Imports GenSubs
Imports RSCode
Public Class clsAsss
    Inherits clsItems

    ''' <summary>
    ''' Working variable shared by UpdateGameAssignments and the distance/time methods; it holds
    ''' whichever assignment the last loop touched.
    ''' </summary>
    Private A As clsAss
    ''' <summary>
    ''' GNew and ANew are the game and assignment being filled from the current import row;
    ''' GetNewItem replaces both for each row and SetFieldValue writes into them.
    ''' </summary>
    Public GNew As clsGame
    Public ANew As clsAss

    ''' <summary>
    ''' Counters and message buffers passed by reference to AddItem for school/clubs, teams and
    ''' sites created during import; SetCols zeroes them at the start of each import.
    ''' </summary>
    Dim NSchClubsAlreadyExist As Integer
    Dim NSchClubsAdded As Integer
    Dim SchClubAddMess As String = ""
    Dim MessSchClubsAdded As String = ""
    Dim NTeamsAlreadyExist As Integer
    Dim NTeamsAdded As Integer
    Dim TeamAddMess As String = ""
    Dim MessTeamsAdded As String = ""
    Dim NSitesAlreadyExist As Integer
    Dim NSitesAdded As Integer
    Dim SiteAddMess As String = ""
    Dim MessSitesAdded As String = ""

    Public Sub New()
        ListName = "Assignments"
    End Sub

    ''' <summary>
    ''' The assignment is removed only when IsOkToRemoveFromDB passes; the database row goes first,
    ''' then the in-memory entry.
    ''' </summary>
    Public Overrides Function ChkRemove(ID As Integer) As Boolean
        If GetItem((ID), oItem) Then
            If oItem.IsOkToRemoveFromDB(False) Then
                oItem.RemoveFromDB((ID))
                If oItems.Contains(ID) Then
                    oItems.Remove(oItem.ID)
                End If
            End If
        End If
    End Function
    Public Function ClearAss(ID As Integer) As Boolean
        ' Under NoWrite, Exit Function returns the Boolean default, False.
        If NoWrite() Then Exit Function

        Try
            ' An ID not in the collection is not treated as an error, and the function still
            ' returns True.
            If oItems.Contains(ID) Then
                Dim A As clsAss = oItems(ID)
                A.Clear()
                A.SavetoDB()
            End If
        Catch ex As Exception
            MessageBox.Show("Error clearing Assignment: " + ID.ToString + vbCrLf + ex.Message)
            Return False
        End Try

        Return True
    End Function
    Public Function ClearAllItems() As Boolean
        If NoWrite() Then Exit Function

        ' One SQL statement resets every referee slot of the current championship; games and
        ' assignments are then both reloaded so the in-memory collections match the table.
        Dbo.GenNonQuerySql("Update RS_RefGame Set Ref_ID=0,Notified='N',Confirmed='N',ReminderSent='N',Paid='N',Distance_Text='',Distance_Meters=0,Time_Text='',Time_Seconds='' Where Chp_ID=" _
                                   + Chp_ID.ToString)
        XGames.GetItemsFromDB()
        GetItemsFromDB()

        Return True
    End Function
    ''' <summary>
    ''' Brings the assignments of one game in line with its NumberRefs. Slot i maps to ID G.ID*10+i,
    ''' so game 42 position 3 is ID 423. Slots up to NumberRefs are reloaded or created; higher
    ''' slots are cleared, saved and dropped, so lowering NumberRefs from 3 to 2 clears ID 423.
    ''' </summary>
    Public Sub UpdateGameAssignments(ByVal G As clsGame)
        For i = 1 To 6 '6 refs
            Dim ID = G.ID * 10 + i
            If XAsss.oItems.Contains(ID) Then
                If i <= G.NumberRefs Then 'a ref that we want, or delete
                    A = XAsss.oItems(ID)
                    A.GetFromDB(ID)
                Else
                    A = XAsss.oItems(ID)
                    A.Clear()
                    A.SavetoDB()
                    XAsss.oItems.Remove(ID)
                End If
            Else
                If i <= G.NumberRefs Then 'a ref that we want
                    A = New clsAss
                    ' The game link and position are set on the new assignment before GetFromDB
                    ' loads it by its derived ID.
                    A.Game_ID = G.ItemID
                    A.Pos = i
                    A.GetFromDB(ID)
                    XAsss.oAdd(A)
                End If
            End If
        Next
    End Sub

    Public Overrides Sub SetCols()
        NSchClubsAlreadyExist = 0
        NSchClubsAdded = 0
        SchClubAddMess = ""
        MessSchClubsAdded = ""
        NTeamsAlreadyExist = 0
        NTeamsAdded = 0
        TeamAddMess = ""
        MessTeamsAdded = ""
        NSitesAlreadyExist = 0
        NSitesAdded = 0
        SiteAddMess = ""
        MessSitesAdded = ""

        ' Each index here is the Case number handled in SetFieldValue. ReDim with 19 gives 20
        ' entries, 0 to 19; index 0 is the ID column, which the import loop skips because it
        ' starts at 1.
        NImpCols = 19
        ReDim ImpColNames(NImpCols)
        ReDim ImpColLoc(NImpCols)
        ImpColNames(0) = "Assignment_ID"
        ImpColNames(1) = "HomeTeam"
        ImpColNames(2) = "Visitors"
        ImpColNames(3) = "GameDate"
        ImpColNames(4) = "GameTime"
        ImpColNames(5) = "Ref"
        ImpColNames(6) = "RefPos"
        ImpColNames(7) = "NumberRefs"
        ImpColNames(8) = "Status"
        ImpColNames(9) = "GameSite"
        ImpColNames(10) = "Notified"
        ImpColNames(11) = "Confirmed"
        ImpColNames(12) = "Paid"
        ImpColNames(13) = "Fee"
        ImpColNames(14) = "Reminded"
        ImpColNames(15) = "Distance_Text"
        ImpColNames(16) = "Distance_Meters"
        ImpColNames(17) = "Time_Text"
        ImpColNames(18) = "Time_Seconds"
        ImpColNames(19) = "Pay"

    End Sub
    ''' <summary>
    ''' Called once per imported row, so each row starts from a blank game and a blank assignment;
    ''' INew also points at the new assignment.
    ''' </summary>
    Public Overrides Function GetNewItem() As clsItem
        GNew = New clsGame

        ANew = GetItemOfType()
        INew = ANew
        Return ANew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsAss
    End Function

    Public Overrides Function Import(ByRef bOpenDb2 As Boolean, ImpDS As DSrc) As Boolean
        Try
            ImpDataSrc = ImpDS
            setDoImports(True)

            If Not OpenSetupImpDSCols(bOpenDb2) Then

                Return False
            End If
            Dim R As Integer
            ' The import runs only if the HomeTeam or the Visitors column was located; otherwise
            ' the Else branch reports the missing columns.
            If ImpColLoc(1) > -1 Or ImpColLoc(2) > -1 Then 'where did we get the ID? Not the Access ID
                While GetNextRecord(IRec)
                    'create another type of item here
                    GetNewItem()
                    ' Columns are handled in index order, and that order matters: GameDate (3)
                    ' comes before GameTime (4), which adds to it; RefPos (6) comes before Fee
                    ' (13), which picks a fee by position; and HomeTeam (1) comes before GameSite
                    ' (9), which needs Home_ID.
                    For i As Integer = 1 To NImpCols
                        'get the columns from the input source
                        If ImpColLoc(i) > -1 Then
                            tmp = GetFieldValue(i)
                            ' SetFieldValue returns False only when the user answers No after an
                            ' exception, and that ends the whole read loop.
                            If Not SetFieldValue(i, tmp, IDinDb2) Then Exit While
                        End If
                    Next

                    ' The assignment is copied into GNew's per-position arrays so a newly added
                    ' game already carries this referee; position 0 (no RefPos given) falls back
                    ' to slot 1.
                    Dim Pos = ANew.Pos
                    If Pos = 0 Then Pos = 1
                    GNew.AssRefs(Pos) = ANew.Ref_ID
                    GNew.NotfRefs(Pos) = ANew.NotfRef
                    GNew.ConfRefs(Pos) = ANew.ConfRef
                    GNew.PaidRefs(Pos) = ANew.PaidRef
                    GNew.RemdRefs(Pos) = ANew.RemdRef
                    GNew.Distance_Text(Pos) = ANew.Distance_Text
                    GNew.Time_Text(Pos) = ANew.Time_Text

                    If GNew.Home_ID > 0 And GNew.Visitor_ID > 0 Then 'this is a real Game for import
                        ' FndAddGame returns True only when a matching game already existed, with
                        ' R set to its ID; the row's referee data is then merged into that game.
                        ' When it returns False the new game has already been saved with the GNew
                        ' values.
                        If FndAddGame(GNew, R, NAlreadyExist, MessItemsAlreadyExist, NAdded, MessItemsAdded, False) Then 'adds if not found
                            G = XGames.oItems(R)
                            ' When RefPos was not given, the first position of the existing game
                            ' whose AssRefs entry is 0 is used. The scan runs up to NumberRefs, or
                            ' up to 6 when NumberRefs is 0.
                            If ANew.Pos = 0 Then
                                Dim N As Integer = G.NumberRefs
                                If N = 0 Then N = 6
                                For i As Integer = 1 To N
                                    If G.AssRefs(i) = 0 Then
                                        ANew.Pos = i
                                        Exit For
                                    End If
                                Next
                            End If
                            ' The referee, flags and travel text go into the chosen slot of the
                            ' existing game. Position 1 takes the head referee fee from the row;
                            ' any other position takes the referee fee.
                            G.AssRefs(ANew.Pos) = ANew.Ref_ID
                            G.NotfRefs(ANew.Pos) = ANew.NotfRef
                            G.ConfRefs(ANew.Pos) = ANew.ConfRef
                            G.PaidRefs(ANew.Pos) = ANew.PaidRef
                            G.RemdRefs(ANew.Pos) = ANew.RemdRef
                            G.Distance_Text(ANew.Pos) = ANew.Distance_Text
                            G.Time_Text(ANew.Pos) = ANew.Time_Text
                            If ANew.Pos = 1 Then
                                G.HRFee = GNew.HRFee
                            Else
                                G.RefFee = GNew.RefFee
                            End If
                            G.SavetoDB()
                        End If
                        ' Both change flags are set for every row that had both teams, whether its
                        ' game was added or merged.
                        blnGamesChanged = True
                        blnAsssChanged = True
                    Else
                        ' Rows without both teams resolved are counted. Only the first 15 are
                        ' listed, and the 16th adds "plus more..." once.
                        NNotAdded += 1
                        If NNotAdded <= 15 Then
                            MessItemsNotAdded += GetFirst3Columns()
                        ElseIf NNotAdded = 16 Then
                            MessItemsNotAdded += "plus more..." & vbCrLf
                        End If
                    End If
                End While

                ' SR is closed only for a text source.
                If ImpDataSrc = DSrc.Text Then
                    SR.Close()
                End If
                ' Tables are refreshed before the summary boxes, and each box appears only when
                ' its counter is above zero.
                frmAll2.InitItemsTables()
                Cursor.Current = Cursors.Default
                If NAdded > 0 Then
                    MessageBox.Show(MessItemsAdded, NAdded.ToString + " New Games were Added to the Database by the Assignments", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If NAlreadyExist > 0 Then
                    MessageBox.Show(MessItemsAlreadyExist, NAlreadyExist.ToString + " New Or Existing Games were updated by the Assignments", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If NNotAdded > 0 Then
                    MessageBox.Show(MessItemsNotAdded, NNotAdded.ToString + " Assignments Not Added because they did Not have HomeTeam And Visitors Team.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Could Not locate '" + ImpColNames(1) + "' or '" + ImpColNames(2) + "' columns.", "ID and First two Columns not found in Input.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The exception path clears the import flag before returning False.
            setDoImports(False)
            Return False
        End Try
        setDoImports(False)
        Return True
    End Function
    ''' <summary>
    ''' Applies one column value of the current row, chosen by j as numbered in SetCols, to GNew or
    ''' ANew. It may create teams, school/clubs, sites or referees on the way. Any exception asks
    ''' the user whether to keep importing.
    ''' </summary>
    Public Overrides Function SetFieldValue(j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Dim I, J2 As Integer
        Dim A As Double
        Dim D As Date
        Dim b() As String
        Dim Word As String = ""
        Dim Pnd As String = ""
        Dim blnFoundInList As Boolean = False
        Dim blnFoundPnd As Boolean = False

        Try
            Select Case j  'Type 0 contains all the field names, other types are 1:Char; 2:Number; 3:Logical(y/n); 4:Date, or 5:Time (see clsExcel.GetFieldValue)
                Case 1, 2
                    ' The team is looked up by its full text. Only an unknown name leads to a new
                    ' team and possibly a new school/club.
                    XTeams.FindItemWithText(tmp, T)
                    If T.ID = 0 Then
                        T = New clsTeam
                        T.ItemID = 0

                        S = New clsSchClub
                        S.ItemID = 0

                        ' Semicolon form "Club;League;Nickname": the first part names the
                        ' school/club, the second the league and the third the nickname.
                        If tmp.Contains(";") Then
                            blnFoundPnd = True
                            b = tmp.Split(";")
                            If b.Length >= 1 Then Word = b(0)
                            If b.Length >= 2 Then T.League = b(1)
                            If b.Length >= 3 Then T.NickName = b(2)
                            XSchClubs.FindItemWithText(Word, S)
                        Else
                            ' Otherwise the text is split on whitespace and word prefixes are
                            ' tried shortest first, leaving out the last word. "North High U12
                            ' Boys" tries "North", "North High", then "North High U12", and the
                            ' first school/club match wins.
                            b = tmp.Split()

                            If b.Length >= 1 Then
                                For I = 0 To (b.Length - 2)
                                    Word = ""

                                    For J2 = 0 To I
                                        Word += b(J2) + " "
                                    Next
                                    Word = Word.Trim
                                    If XSchClubs.FindItemWithText(Word, S) Then Exit For
                                Next
                                If S.ItemID = 0 Then
                                    blnFoundInList = False

                                    ' With no school/club found, word suffixes are tried from the
                                    ' last word outward ("Boys", "U12 Boys", ...) against the
                                    ' League of existing teams, ignoring case.
                                    For I = (b.Length - 1) To 0 Step -1

                                        Pnd = ""
                                        For J2 = I To (b.Length - 1)
                                            Pnd += b(J2) + " "
                                        Next
                                        Pnd = Pnd.Trim
                                        For Each de As DictionaryEntry In XTeams.oItems
                                            If CType(de.Value, clsTeam).League.ToUpper = Pnd.ToUpper Then
                                                blnFoundInList = True
                                                Exit For
                                            End If
                                        Next
                                        If blnFoundInList Then Exit For
                                    Next

                                End If
                                ' When a league suffix matched, the school/club name is the text
                                ' minus that suffix, or the suffix itself if nothing remains;
                                ' otherwise it is the first word.
                                If S.ItemID = 0 Then
                                    If blnFoundInList Then
                                        Word = tmp.Replace(Pnd, "").Trim
                                        If Word.Length = 0 Then Word = Pnd
                                    Else
                                        Word = b(0)
                                    End If
                                End If
                            End If
                        End If

                        ' A school/club still not found is created under the chosen name, and the
                        ' team is then linked to its ItemID.
                        If S.ItemID = 0 Then
                            S = New clsSchClub
                            S.ItemID = 0
                            S.Name = Word
                            XSchClubs.AddItem(S, NSchClubsAlreadyExist, SchClubAddMess, NSchClubsAdded, MessSchClubsAdded, False)
                            blnSchClubsChanged = True
                        End If

                        T.SchClubID = S.ItemID
                        ' For the non-semicolon form, the league is the text with the club name
                        ' removed, or the name itself if nothing is left. "North High U12 Boys"
                        ' with club "North High" gives league "U12 Boys".
                        If Not blnFoundPnd And b.Length >= 1 Then
                            T.League = tmp.Replace(Word, "").Trim
                            If T.League.Length = 0 Then T.League = Word
                        End If

                        XTeams.AddItem(T, NTeamsAlreadyExist, TeamAddMess, NTeamsAdded, MessTeamsAdded, False)
                        blnTeamsChanged = True
                    End If
                    ' j picks the side: column 1 sets the home team, column 2 the visitors.
                    If j = 1 Then
                        GNew.Home_ID = T.ItemID
                    Else
                        GNew.Visitor_ID = T.ItemID
                    End If
                Case 3
                    Try
                        ' The preference date format is tried first with invariant culture. On
                        ' failure any IsDate-parsable text is converted implicitly; text that
                        ' still fails leaves GameDate unchanged.
                        GNew.GameDate = Date.ParseExact(tmp, Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Catch
                        If IsDate(tmp) Then
                            GNew.GameDate = tmp
                        End If
                    End Try
                Case 4
                    ' Only the hour and minute of the time are added onto GameDate, which assumes
                    ' the date column set a midnight date first.
                    If IsDate(tmp) Then
                        D = tmp
                        GNew.GameDate = GNew.GameDate.AddHours(D.Hour)
                        GNew.GameDate = GNew.GameDate.AddMinutes(D.Minute)
                    End If
                Case 5
                    ' A blank referee or "none" leaves Ref_ID unset; otherwise FindAddRef returns
                    ' an existing or newly added referee.
                    If tmp.Length > 0 And Not tmp.ToLower = "none" Then
                        R = FindAddRef(tmp, ISplitType)
                        ANew.Ref_ID = R.ItemID
                    End If
                Case 6 'position
                    ' Numeric fields rely on implicit string conversion, so non-numeric text
                    ' throws and leads to the continue prompt.
                    ANew.Pos = tmp
                Case 7 'NumberRefs
                    GNew.NumberRefs = tmp
                Case 8 'Status
                    GNew.Status = tmp
                Case 9 'Site
                    'If we have specified a non-blank Site, then if found, update Site_ID, else add Site and set Site_ID
                    If GNew.Home_ID > 0 And tmp.Length > 0 Then
                        T = XTeams.oItems(GNew.Home_ID)
                        S = XSchClubs.oItems(T.SchClubID)
                        XSites.FindSiteWithTextWithinSchClubID(tmp, Si, S.ID)
                        If Si.ID = 0 Then
                            Si = New clsSite
                            Si.ItemID = 0
                            Si.SchClubID = S.ID
                            Si.GameSite = tmp
                            XSites.AddItem(Si, NSitesAlreadyExist, SiteAddMess, NSitesAdded, MessSitesAdded, False)
                            blnSitesChanged = True
                        End If
                        GNew.Site_ID = Si.ItemID
                    End If
                Case 10 'notified
                    ' Only "Y", in either case, counts as True; every other value, blank included,
                    ' gives False.
                    ANew.NotfRef = IIf(tmp.ToUpper = "Y", True, False)
                Case 11 'confirmed
                    ANew.ConfRef = IIf(tmp.ToUpper = "Y", True, False)
                Case 12 'paid
                    ANew.PaidRef = IIf(tmp.ToUpper = "Y", True, False)
                Case 13 'fee
                    ' The fee goes to HRFee only when ANew.Pos is already 1. Without a RefPos
                    ' column Pos is 0, so the value goes to RefFee.
                    A = tmp
                    If ANew.Pos = 1 Then
                        GNew.HRFee = A
                    Else
                        GNew.RefFee = A
                    End If
                Case 14 'reminded
                    ANew.RemdRef = IIf(tmp.ToUpper = "Y", True, False)
                Case 15 'Distance
                    ANew.Distance_Text = tmp
                Case 16
                    ANew.Distance_Meters = tmp
                Case 17 'Time
                    ANew.Time_Text = tmp
                Case 18
                    ANew.Time_Seconds = tmp
                Case 19 'Pay
                    ANew.Pay = tmp
                ' Index -1 and index 0 are ignored.
                Case -1
                    'do nothing.
                Case 0 'Error or nothing
                    'do nothing. Type 0 contains all the field names, other types are 1:Char; 2:Number; 3:Logical(y/n); 4:Date, or 5:Time (see clsExcel.GetFieldValue)
            End Select
        Catch ex As Exception
            ' Answering No returns False and stops the import; answering Yes returns True, and
            ' only the rest of this column's handling is skipped.
            If MessageBox.Show("Import Problem: " + ex.Message + vbCrLf + vbCrLf + "Do you want to continue the Importing " + ListName + "?", "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' A game matches on home team, visitor and the full GameDate, including any time the GameTime
    ''' column added. It returns True only on a match and counts it as existing; otherwise it saves
    ''' and adds GNew, unless the limited version's cap stops it.
    ''' </summary>
    Function FndAddGame(ByRef GNew As clsGame, ByRef Game_ID As Integer, ByRef NAlreadyExist As Integer, ByRef Mess As String, ByRef NAdded As Integer, ByRef MessAdded As String,
                    ByVal bNotify As Boolean) As Boolean
        'creates an (Home Team, Visitors Team, Date, Time, Site) in the XGames oItems (not in the database yet) and Adds to the XGames.oItems, then Saves to the Database
        Dim blnFoundRow As Boolean = False
        For Each de As DictionaryEntry In XGames.oItems
            G = de.Value
            If G.Home_ID = GNew.Home_ID And G.Visitor_ID = GNew.Visitor_ID Then
                If G.GameDate = GNew.GameDate Then 'just use gamedate - gametime may be empty
                    blnFoundRow = True
                    Game_ID = G.ItemID
                    Exit For
                End If
            End If
        Next
        If Not blnFoundRow Then
            ' The cap is checked against the count before adding, and a refused add changes no
            ' counter.
            If Not bLimitedVersion Or XGames.oItems.Count <= XGames.LimMax Then
                GNew.AddtoDB(bNotify, bCreateNextDIDs)
                XGames.oAdd(GNew)
                NAdded += 1
                If NAdded <= 15 Then
                    ' Each message list is capped at 15 lines plus a single "plus more..." line.
                    MessAdded += GNew.Text & vbCrLf
                ElseIf NAdded = 16 Then
                    MessAdded += "plus more..." & vbCrLf
                End If
            Else
                If bLimitedVersion Then
                    MessageBox.Show("Maximum Games allowed in the Limited version: " + XGames.LimMax.ToString, "Limited Version Maximum Games Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        Else
            NAlreadyExist += 1
            If NAlreadyExist <= 15 Then
                Mess += GNew.Text & vbCrLf
            ElseIf NAlreadyExist = 16 Then
                Mess += "plus more..." & vbCrLf
            End If
        End If

        Return blnFoundRow
    End Function
    ''' <summary>
    ''' For each assignment of the given referee whose game is loaded, the game's address flag is
    ''' raised so GetDistanceTime recalculates. The assignment's distance and time fields are passed
    ''' in, the flag is lowered and the assignment is saved. An exception ends the loop silently,
    ''' and True is returned in all cases.
    ''' </summary>
    Public Function UpdateDistTime(Ref_ID As Integer) As Boolean
        Dim DT As New clsDistTime
        Try
            For Each de As DictionaryEntry In oItems
                A = de.Value
                If A.G IsNot Nothing Then
                    If A.Ref_ID = Ref_ID Then
                        A.G.bDistTimeAddrssChgd = True 'really set to get the A.G.DistTime to update
                        DT.GetDistanceTime(A.G, A.Pos, Ref_ID, A.Distance_Text, A.Time_Text, A.Distance_Meters, A.Time_Seconds)
                        A.G.bDistTimeAddrssChgd = False 'no longer meaningless
                        A.SavetoDB()
                    End If
                End If
            Next
        Catch

        End Try

        Return True
    End Function
    ''' <summary>
    ''' Same recalculation as UpdateDistTime, but it selects every assignment whose game is at the
    ''' given site, whatever the referee.
    ''' </summary>
    Public Function UpdateDistTimeSite(Site_ID As Integer) As Boolean
        Dim DT As New clsDistTime
        Try
            For Each de As DictionaryEntry In oItems
                A = de.Value
                If A.G IsNot Nothing Then
                    If A.G.Site_ID = Site_ID Then
                        A.G.bDistTimeAddrssChgd = True 'really set to get the A.G.DistTime to update
                        DT.GetDistanceTime(A.G, A.Pos, A.Ref_ID, A.Distance_Text, A.Time_Text, A.Distance_Meters, A.Time_Seconds)
                        A.G.bDistTimeAddrssChgd = False 'no longer meaningless
                        A.SavetoDB()
                    End If
                End If
            Next
        Catch

        End Try

        Return True
    End Function
    ''' <summary>
    ''' Same recalculation, limited to games with no site (Site_ID 0) whose home school/club matches
    ''' the given ID.
    ''' </summary>
    Public Function UpdateDistTimeOrg(HomeSchClub_ID As Integer) As Boolean
        Dim DT As New clsDistTime
        Try
            For Each de As DictionaryEntry In oItems
                A = de.Value
                If A.G IsNot Nothing Then
                    If A.G.Site_ID = 0 And A.G.HomeSchClub_ID = HomeSchClub_ID Then
                        A.G.bDistTimeAddrssChgd = True 'really set to get the A.G.DistTime to update
                        DT.GetDistanceTime(A.G, A.Pos, A.Ref_ID, A.Distance_Text, A.Time_Text, A.Distance_Meters, A.Time_Seconds)
                        A.G.bDistTimeAddrssChgd = False 'no longer meaningless
                        A.SavetoDB()
                    End If
                End If
            Next
        Catch

        End Try

        Return True
    End Function
End Class
