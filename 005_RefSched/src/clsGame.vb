' Represents one game for the referee schedule: its teams, site, date, fees and six referee slots,
' each with flags and travel data, stored in the RS_Games and RS_RefGame tables. Loading builds a
' joined select (GetItemsFromDBSql or GetItemFromDBSql), then GetData fills the fields from each
' reader row and calls GetRefs for the referee rows. Saving runs an insert or update on RS_Games
' and then PutRefs, which deletes and rewrites every referee row for the game. Every method that
' writes to the database returns without doing so when clsGlobals.NoWrite is set. The Home_ID and
' Site_ID setters raise bDistTimeDestChgd, and GetData clears that flag once loading is done.
Option Strict Off
Option Explicit On

Imports OleDb

<Serializable()> Public Class clsGame
    'Game Entity
    Inherits clsItem

    Private _home_ID As Integer = 0
    Public Visitor_ID As Integer = 0
    Private _site_ID As Integer = 0
    Public GameDate As Date = Now
    Public NumberRefs As Integer
    ''' <summary>
    ''' The per-slot arrays have bounds 0 to 6; the code here reads and writes only indexes 1 to 6,
    ''' which match the Pos column of RS_RefGame.
    ''' </summary>
    Public NotfRefs(6) As Boolean
    Public ConfRefs(6) As Boolean
    Public RemdRefs(6) As Boolean
    Public PaidRefs(6) As Boolean
    Public Distance_Text(6) As String
    Public Time_Text(6) As String
    Public Distance_Meters(6) As Integer
    Public Time_Seconds(6) As Integer
    Public Pay(6) As Double
    Public Status As String = ""
    Public Score As String = ""
    Public Winner As String = ""
    Public Comments As String = ""
    Public GameType As String = ""
    Public HRFee, RefFee As Double
    ''' <summary>
    ''' Holds the referee ID for each slot, with 0 meaning the slot is empty; it is read and written
    ''' through the AssRefs property.
    ''' </summary>
    Private _assRefs(6) As Integer
    ''' <summary>
    ''' IPos and Sql are instance fields that GetRefs and PutRefs reuse instead of locals.
    ''' </summary>
    Private IPos As Integer
    Private Sql As String
    Public bAdded As Boolean
    Public bDistTimeAddrssChgd As Boolean = False
    ''' <summary>
    ''' Set by the Home_ID and Site_ID setters whenever the value actually changes, and cleared at
    ''' the end of GetData.
    ''' </summary>
    Public bDistTimeDestChgd As Boolean = False
    Public DistTime As clsDistTime
    ''' <summary>
    ''' Filled only in GetData, from the HomeSchClub_ID column that the joined select in
    ''' GetFldsFromDBSql supplies.
    ''' </summary>
    Public HomeSchClub_ID As Integer = 0

    Public Sub New()

        MyBase.New

        ItemID = 0
        DIDfld = "GameDID"
        ItemType = "Game"
        Try
            ' The default date is tomorrow at the preferred game time. With Option Strict Off the
            ' joined text is converted to a Date, so a strGameTime that will not parse throws, and
            ' the catch falls back to tomorrow at 18:00.
            GameDate = (Date.Today.AddDays(1).ToShortDateString & " " & clsGlobals.DBPrefs.strGameTime)
        Catch
            GameDate = Date.Today.AddDays(1).AddHours(18)
        End Try
        Status = "On"
        Winner = "N"
        HRFee = clsGlobals.DBPrefs.DefHRFee
        RefFee = clsGlobals.DBPrefs.DefRefFee
        NumberRefs = clsGlobals.DBPrefs.DefNumberRefs
        ' Only slots 1 to 6 are reset here; the flag arrays and Pay keep their default False and
        ' 0.
        For I As Integer = 1 To 6
            AssRefs(I) = 0
            Distance_Text(I) = ""
            Distance_Meters(I) = 0
            Time_Text(I) = ""
            Time_Seconds(I) = 0
        Next
        GameType = ""

    End Sub
    ''' <summary>
    ''' Copies this game field by field into G2. Because G2 is passed ByRef, a Nothing argument is
    ''' replaced by a new clsGame that the caller then sees.
    ''' </summary>
    Public Sub CopyGame(ByRef G2 As clsGame)

        If G2 Is Nothing Then
            G2 = New clsGame
        End If
        G2.ItemID = ItemID
        G2.DID = DID
        ' Home_ID and Site_ID are assigned through their properties, so they can set
        ' G2.bDistTimeDestChgd as a side effect.
        G2.Home_ID = Home_ID
        G2.Visitor_ID = Visitor_ID
        G2.Site_ID = Site_ID
        G2.GameDate = GameDate
        G2.NumberRefs = NumberRefs
        For I As Integer = 1 To 6
            G2.AssRefs(I) = AssRefs(I)
            G2.NotfRefs(I) = NotfRefs(I)
            G2.ConfRefs(I) = ConfRefs(I)
            G2.RemdRefs(I) = RemdRefs(I)
            G2.PaidRefs(I) = PaidRefs(I)
            G2.Distance_Text(I) = Distance_Text(I)
            G2.Distance_Meters(I) = Distance_Meters(I)
            G2.Time_Text(I) = Time_Text(I)
            G2.Time_Seconds(I) = Time_Seconds(I)
        Next
        G2.Status = Status
        G2.Score = Score
        G2.Winner = Winner
        G2.Comments = Comments
        G2.GameType = GameType
        G2.HRFee = HRFee
        G2.RefFee = RefFee
        G2.bInGrid = bInGrid
        G2.bAdded = bAdded
        G2.bDistTimeAddrssChgd = bDistTimeAddrssChgd
        ' Copied after Home_ID and Site_ID, so this game's flag overwrites whatever the setters
        ' set on G2.
        G2.bDistTimeDestChgd = bDistTimeDestChgd

    End Sub
    Public Overrides ReadOnly Property Text() As String
        Get

            ' A game with no database ID and no home team counts as unsaved and is shown as
            ' "(new)".
            If (ItemID = 0 And Home_ID = 0) Then
                Return "(new)"
            Else
                Return TextA
            End If

        End Get
    End Property
    Public Overrides ReadOnly Property TextA As String
        Get
            ' Gives the date in the preferred display pattern and then the 12-hour time, for
            ' example "... 06:00 PM: Lions vs. Tigers (GID:42)".
            Return GameDate.ToString(clsGlobals.Pref.Display_mmddyy_Date) & " " & GameDate.ToString("hh:mm tt") & ": " & HomeTeam & " vs. " & Visitors & " (GID:" & DID.ToString & ")"
        End Get
    End Property
    ''' <summary>
    ''' Builds a calendar line. When bHyperlink is True, clsGlobals.GetSrcDest uses its ByRef
    ''' arguments to report whether R2 or T2 gives a source address. If it does, the maps link
    ''' carries both the source and the game site address; if not, it carries only the site address.
    ''' </summary>
    Public ReadOnly Property CalText(ByVal bHyperlink As Boolean, ByVal R2 As clsRef, ByVal T2 As clsTeam) As String

        Get

            Dim StrA As String
            Dim SrcAddress As String = ""
            Dim bSrcIsAddress As Boolean

            If (ItemID = 0 And Home_ID = 0) Then
                Return "(new)"
            Else
                StrA = "Game GID: " & DID.ToString & ", " & GameDate.ToString("hh:mm tt") & ", " & HomeTeam
                If bHyperlink = True Then
                    'Construct a link to google maps.
                    clsGlobals.GetSrcDest(bSrcIsAddress, SrcAddress, R2, T2)
                    If bSrcIsAddress = True Then
                        ' The URL is HTML-encoded because it sits inside the href attribute. The
                        ' link text is GameSite, or strOrgType when GameSite is empty.
                        StrA = StrA & ", <a href='" & System.Net.WebUtility.HtmlEncode(clsGlobals.MapsUrl(GameSiteAddress, SrcAddress)) & "' target='_Blank'>" & CStr(IIf(GameSite.Length = 0, clsGlobals.DBPrefs.strOrgType, GameSite)) & "</a>"
                    Else
                        StrA = StrA & ", <a href='" & System.Net.WebUtility.HtmlEncode(clsGlobals.MapsUrl(GameSiteAddress)) & "' target='_Blank'>" & CStr(IIf(GameSite.Length = 0, clsGlobals.DBPrefs.strOrgType, GameSite)) & "</a>"
                    End If
                End If
                Return StrA
            End If
        End Get

    End Property
    Public ReadOnly Property ShortText As String
        Get
            If (ItemID = 0 And Home_ID = 0) Then
                Return "(new)"
            Else
                Return HomeTeam & " vs. " & Visitors & " (GID:" & DID.ToString & ")"
            End If
        End Get
    End Property
    Public Property AssRefs(ByVal I As Integer) As Integer
        Get
            Return _assRefs(I)
        End Get
        Set(ByVal value As Integer)
            _assRefs(I) = value
        End Set
    End Property
    Public Property Site_ID() As Integer
        Get
            Return _site_ID
        End Get
        Set(ByVal value As Integer)
            ' Assigning the value the property already holds leaves bDistTimeDestChgd untouched;
            ' only a real change sets it.
            If value <> _site_ID Then bDistTimeDestChgd = True
            _site_ID = value
        End Set
    End Property
    Public Property Home_ID() As Integer
        Get
            Return _home_ID
        End Get
        Set(ByVal value As Integer)
            If value <> _home_ID Then bDistTimeDestChgd = True
            _home_ID = value
        End Set
    End Property
    Public ReadOnly Property HomeTeam As String
        Get
            ' Returns "None" for ID 0, and an empty string when the ID is not found in the cached
            ' clsGlobals.XTeams collection.
            If Home_ID = 0 Then
                Return "None"
            ElseIf clsGlobals.XTeams.oItems.Contains(Home_ID) = True Then
                Return DirectCast(clsGlobals.XTeams.oItems.Item(Home_ID), clsTeam).Text
            Else
                Return ""
            End If
        End Get
    End Property
    Public ReadOnly Property Visitors As String
        Get
            If Visitor_ID = 0 Then
                Return "None"
            ElseIf clsGlobals.XTeams.oItems.Contains(Visitor_ID) = True Then
                Return DirectCast(clsGlobals.XTeams.oItems.Item(Visitor_ID), clsTeam).Text
            Else
                Return ""
            End If
        End Get
    End Property
    Public ReadOnly Property GameSite As String
        Get
            ' Site_ID 0 means the game is played at the home team's site, so the literal
            ' "HomeTeamSite" is returned.
            If Site_ID = 0 Then
                Return "HomeTeamSite"
            ElseIf clsGlobals.XSites.oItems.Contains(Site_ID) = True Then
                Return DirectCast(clsGlobals.XSites.oItems.Item(Site_ID), clsSite).GameSite
            Else
                Return ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Resolves the address in order: the explicit site first, then the home team's school or club,
    ''' otherwise a single space. For example, with Site_ID 0 and Home_ID 5, whose team has
    ''' SchClubID 3 present in XSchClubs, the result is that club's Address.
    ''' </summary>
    Public ReadOnly Property GameSiteAddress As String
        Get
            Dim Te As clsTeam
            If Site_ID > 0 And clsGlobals.XSites.oItems.Contains(Site_ID) = True Then
                Return DirectCast(clsGlobals.XSites.oItems.Item(Site_ID), clsSite).GameSiteAddress
            ElseIf Home_ID > 0 And clsGlobals.XTeams.oItems.Contains(Home_ID) = True Then
                Te = DirectCast(clsGlobals.XTeams.oItems.Item(Home_ID), clsTeam)
                If clsGlobals.XSchClubs.oItems.Contains(Te.SchClubID) = True Then Return DirectCast(clsGlobals.XSchClubs.oItems.Item(Te.SchClubID), clsSchClub).Address
                Return " "
            Else
                Return " "
            End If
        End Get
    End Property
    ''' <summary>
    ''' Works in order: assign a new DID if asked, insert the row, read back the Game_ID the
    ''' database assigned, then write the referee rows. Any exception is shown in a message box and
    ''' the method returns False.
    ''' </summary>
    Public Overrides Function AddtoDB(ByVal bNotify As Boolean, ByVal bNextDID As Boolean) As Boolean

        If clsGlobals.NoWrite Then
            Return False
        End If

        'Add item to Database
        Try

            If bNextDID = True Then DID = NextDID()

            Dim Sql As String = AddtoDBSql()

            clsGlobals.Dbo.GenNonQuerySql(Sql)
            ' ItemID has to be known before PutRefs runs, because RS_RefGame rows are keyed by
            ' Game_ID.
            ItemID = GetItemIDFromDB()
            PutRefs()

        Catch ex As Exception
            MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
            Return False
        End Try
        Return True

    End Function
    Public Overrides Function AddtoDBSql() As String
        ' Single quotes in text fields are doubled, numbers go through CStr and the date goes
        ' through SqlDateTime. The row is tied to the current clsGlobals.Chp_ID.
        Return "Insert into RS_Games (DID,Chp_ID,Home_ID,Visitor_ID,Site_ID,GameDate,NumberRefs,Status,Score,Winner,Comments,GameType,HRFee,RefFee) values (" & DID.ToString & "," & CStr(clsGlobals.Chp_ID) & "," & CStr(Home_ID) & "," & CStr(Visitor_ID) & "," & CStr(Site_ID) & "," & clsGlobals.Dbo.SqlDateTime(GameDate) & "," & CStr(NumberRefs) & ",'" & Replace(Status, "'", "''") & "','" & Replace(Score, "'", "''") & "','" & Replace(Winner, "'", "''") & "','" & Replace(Comments, "'", "''") & "','" & Replace(GameType, "'", "''") & "'," & CStr(HRFee) & "," & CStr(RefFee) & ")"
    End Function
    Public Overrides Function SavetoDBSql() As String
        ' Only the row whose Game_ID equals ItemID is updated; DID and Chp_ID are left as they
        ' are.
        Return "Update RS_Games Set Home_ID=" & CStr(Home_ID) & ",Visitor_ID=" & CStr(Visitor_ID) & ",Site_ID=" & CStr(Site_ID) & ",GameDate=" & clsGlobals.Dbo.SqlDateTime(GameDate) & ",NumberRefs=" & CStr(NumberRefs) & ",Status='" & Replace(Status, "'", "''") & "',Score='" & Replace(Score, "'", "''") & "',Winner='" & Replace(Winner, "'", "''") & "',Comments='" & Replace(Comments, "'", "''") & "',GameType='" & Replace(GameType, "'", "''") & "',HRFee=" & CStr(HRFee) & ",RefFee=" & CStr(RefFee) & " where Game_ID=" & CStr(ItemID)
    End Function
    Public Overrides Function SavetoDB() As Boolean

        If clsGlobals.NoWrite Then
            Return False
        End If

        'Save item to Database
        Dim Sql As String = SavetoDBSql()
        Try
            clsGlobals.Dbo.GenNonQuerySql(Sql)
            ' After the update, PutRefs rewrites all referee rows from the arrays held in memory.
            PutRefs()
        Catch ex As Exception
            MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Asks with a Yes/No box only when bAsk is True; any exception counts as a refusal.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean

        Dim bReply As Boolean = True

        Try

            'Confirm item OK to remove
            If bAsk = True Then
                bReply = MessageBox.Show("Delete Game: " & Text & "?", "Delete Game?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
            Else
                bReply = True
            End If

            Return bReply

        Catch ex As Exception
            Return False
        End Try

    End Function
    Public Overrides Function RemoveFromDB() As Boolean

        If clsGlobals.NoWrite Then
            Return False
        End If

        Try

            'Remove item 
            Dim Sql As String = "Delete from RS_Games where Game_ID=" & CStr(ItemID)
            clsGlobals.Dbo.GenNonQuerySql(Sql)
            Sql = "Delete from RS_RefGame where Game_ID=" & CStr(ItemID)
            clsGlobals.Dbo.GenNonQuerySql(Sql)

        Catch ex As Exception
            MessageBox.Show("Error deleting Item: " & Text & " ." & vbCrLf & ex.Message)
            Return False
        End Try
        Return True

    End Function
    Public Overrides Function GetFldsFromDBSql() As String

        ' Left-joins the home team and its school or club (HS), the visitor team and its club
        ' (VS), and the site, so games whose teams or site are missing still come back. ItemText
        ' is built in SQL from date format 2, time format 3, the home name, " vs. " and the
        ' visitor name, and ends with " (GID:n)" only when bShowIDs is set.
        Return "Select RS_Games.*, HS.SchClub_ID as HomeSchClub_ID, " & clsGlobals.Dbo.SqlFormatDate("RS_Games.GameDate", 2) & " + ' ' + " & clsGlobals.Dbo.SqlFormatDate("RS_Games.GameDate", 3) & " + ' ' + " & clsGlobals.Dbo.SqlTeamName("HS", "HT", clsGlobals.NSchClubsUsed, clsGlobals.NLeaguesUsed) & "+' vs. '+" & clsGlobals.Dbo.SqlTeamName("VS", "VT", clsGlobals.NSchClubsUsed, clsGlobals.NLeaguesUsed) & "  " & IIf(clsGlobals.DBPrefs.bShowIDs, " + ' (GID:'+" & clsGlobals.Dbo.SqlInt2String("RS_Games.DID") & "+')'", "") & " as ItemText " &
                "from (((((RS_Games Left Join " &
                "RS_Teams HT on RS_Games.Home_ID=HT.Team_ID) Left Join " &
                "RS_SchClubs HS on HT.SchClub_ID=HS.SchClub_ID) Left Join " &
                "RS_Teams VT on RS_Games.Visitor_ID=VT.Team_ID) Left Join " &
                "RS_SchClubs VS on VT.SchClub_ID=VS.SchClub_ID) Left Join " &
                "RS_Sites Si on RS_Games.Site_ID=Si.Site_ID) "

    End Function
    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() & " where Game_ID=" & CStr(ItemID)
    End Function
    Public Overrides Function GetItemIDFromDBSql() As String
        Dim Sql As String
        ' A newly inserted game is found again by home team, visitor and date. When both team IDs
        ' are 0, DID is added to the condition so that placeholder games can be told apart.
        Sql = "Select Game_ID From RS_Games Where Home_ID=" & CStr(Home_ID) & " and Visitor_ID=" & CStr(Visitor_ID) & " and GameDate=" & clsGlobals.Dbo.SqlDateTime(GameDate) & " "
        If Home_ID = 0 And Visitor_ID = 0 Then Sql = Sql & " and DID=" & CStr(DID) & " "
        Return Sql
    End Function
    Public Overrides Function GetItemTextFromDBSql() As String
        ' Looking up the item text reuses the same query as the ID lookup.
        Return GetItemIDFromDBSql()
    End Function
    Public Overrides Function GetItemsFromDBSql() As String

        ' Limits rows to the current Chp_ID, appends the inherited Constraints text exactly as it
        ' stands, and sorts by game date and then the home club name.
        Return GetFldsFromDBSql() & " Where RS_Games.Chp_ID=" & clsGlobals.Chp_ID.ToString & Constraints & " Order by RS_Games.GameDate, HS.SchClubName "

    End Function
    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)

        ' Every field is reset to its default before reading, so a NULL column yields the default
        ' rather than a value left from an earlier row. Note that Score defaults to "0-0" here but
        ' to an empty string in the constructor.
        ItemID = Rw.Item("Game_ID")
        DID = 0
        ItemText = ""
        Home_ID = 0
        Visitor_ID = 0
        Site_ID = 0
        Try
            GameDate = Date.Today.AddDays(1).ToShortDateString & " " & clsGlobals.DBPrefs.strGameTime
        Catch
            GameDate = Date.Today.AddDays(1).AddHours(18)
        End Try
        NumberRefs = clsGlobals.DBPrefs.DefNumberRefs
        Status = "On"
        Score = "0-0"
        Winner = ""
        Comments = ""
        GameType = ""
        HRFee = 0
        RefFee = 0
        HomeSchClub_ID = 0

        If Not IsDBNull(Rw.Item("DID")) Then DID = Rw.Item("DID")
        ' The reader has to supply the computed ItemText and HomeSchClub_ID columns, which
        ' GetFldsFromDBSql provides.
        If Not IsDBNull(Rw.Item("ItemText")) Then ItemText = Rw.Item("ItemText")
        If Not IsDBNull(Rw.Item("Home_ID")) Then Home_ID = Rw.Item("Home_ID")
        If Not IsDBNull(Rw.Item("Visitor_ID")) Then Visitor_ID = Rw.Item("Visitor_ID")
        If Not IsDBNull(Rw.Item("Site_ID")) Then Site_ID = Rw.Item("Site_ID")
        If Not IsDBNull(Rw.Item("GameDate")) Then GameDate = Rw.Item("GameDate")
        If Not IsDBNull(Rw.Item("NumberRefs")) Then NumberRefs = Rw.Item("NumberRefs")
        If Not IsDBNull(Rw.Item("Status")) Then Status = Rw.Item("Status")
        If Not IsDBNull(Rw.Item("Score")) Then Score = Rw.Item("Score")
        If Not IsDBNull(Rw.Item("Winner")) Then Winner = Rw.Item("Winner")
        If Not IsDBNull(Rw.Item("Comments")) Then Comments = Rw.Item("Comments")
        If Not IsDBNull(Rw.Item("GameType")) Then GameType = Rw.Item("GameType")
        If Not IsDBNull(Rw.Item("HRFee")) Then HRFee = Rw.Item("HRFee")
        If Not IsDBNull(Rw.Item("RefFee")) Then RefFee = Rw.Item("RefFee")
        If Not IsDBNull(Rw.Item("HomeSchClub_ID")) Then HomeSchClub_ID = Rw.Item("HomeSchClub_ID")
        GetRefs()
        ' Cleared after loading, because assigning Home_ID and Site_ID above can set
        ' bDistTimeDestChgd.
        bDistTimeAddrssChgd = False
        bDistTimeDestChgd = False

    End Sub
    Public Sub GetRefs()

        ' Only AssRefs is cleared here; for a slot with no row, the flags, travel fields and Pay
        ' keep whatever values they held before.
        For I As Integer = 1 To 6
            AssRefs(I) = 0
        Next I
        Sql = "Select * from RS_RefGame Where Game_ID=" & CStr(ItemID)
        Dr = clsGlobals.Dbo.GenGetReader(Sql)
        Do While Dr.Read()
            ' The Pos column picks the slot. Each NULL flag column is replaced by "N" before
            ' clsGlobals.CheckL is applied against "Y".
            IPos = Dr.Item("Pos")
            AssRefs(IPos) = Dr.Item("Ref_ID")
            NotfRefs(IPos) = clsGlobals.CheckL(IIf(IsDBNull(Dr.Item("Notified")), "N", Dr.Item("Notified")), "Y")
            ConfRefs(IPos) = clsGlobals.CheckL(IIf(IsDBNull(Dr.Item("Confirmed")), "N", Dr.Item("Confirmed")), "Y")
            RemdRefs(IPos) = clsGlobals.CheckL(IIf(IsDBNull(Dr.Item("ReminderSent")), "N", Dr.Item("ReminderSent")), "Y")
            PaidRefs(IPos) = clsGlobals.CheckL(IIf(IsDBNull(Dr.Item("Paid")), "N", Dr.Item("Paid")), "Y")
            Distance_Text(IPos) = IIf(IsDBNull(Dr.Item("Distance_Text")), "", Dr.Item("Distance_Text"))
            Time_Text(IPos) = IIf(IsDBNull(Dr.Item("Time_Text")), "", Dr.Item("Time_Text"))
            Distance_Meters(IPos) = IIf(IsDBNull(Dr.Item("Distance_Meters")), 0, Dr.Item("Distance_Meters"))
            Time_Seconds(IPos) = IIf(IsDBNull(Dr.Item("Time_Seconds")), 0, Dr.Item("Time_Seconds"))
            Pay(IPos) = IIf(IsDBNull(Dr.Item("Pay")), 0, Dr.Item("Pay"))
        Loop
        Dr.Close()
        Dr.Dispose()

    End Sub
    ''' <summary>
    ''' Opens a new modal edit form on each call. bLoaded stays False while Setup runs and is set
    ''' True before ShowItem is assigned and the dialog is shown.
    ''' </summary>
    Public Overrides Sub Show(ByVal GameNum As Integer)

        clsGlobals.frmGame = New formGameAddEdit
        clsGlobals.frmGame.fMain = clsGlobals.frmMain
        clsGlobals.frmGame.bLoaded = False
        clsGlobals.frmGame.WindowState = FormWindowState.Normal
        clsGlobals.frmGame.Setup()
        clsGlobals.frmGame.bLoaded = True
        clsGlobals.frmGame.ShowItem = GameNum
        clsGlobals.frmGame.ShowDialog()

    End Sub
    ''' <summary>
    ''' Deletes every referee row for the game and then inserts one row for each of slots 1 to 6,
    ''' including empty slots with Ref_ID 0. It opens a database connection first if clsGlobals.Dbo
    ''' has none.
    ''' </summary>
    Public Sub PutRefs()

        Dim Meters As Integer
        Dim Seconds As Integer

        If clsGlobals.NoWrite Then
            Exit Sub
        End If

        If clsGlobals.Dbo Is Nothing Then
            clsGlobals.Dbo = New RSCode.clsDbo
            clsGlobals.Dbo.OpenDB()
        End If
        Sql = "Delete from RS_RefGame where Game_ID=" & CStr(ItemID)
        clsGlobals.Dbo.GenNonQuerySql(Sql)

        DistTime = New clsDistTime
        For I As Integer = 1 To 6
            Try
                ' Slots above DefMaxRefs are cleared before they are saved; for example, with
                ' DefMaxRefs of 3, slots 4 to 6 are stored with Ref_ID 0.
                If I > clsGlobals.DBPrefs.DefMaxRefs Then
                    AssRefs(I) = 0
                End If
                Meters = Distance_Meters(I)
                Seconds = Time_Seconds(I)
                ' A distance and time lookup runs only when Distance_Text is empty. Meters and
                ' Seconds are loaded from the arrays beforehand, so when no lookup runs the stored
                ' values are written back unchanged.
                If Distance_Text(I).Length = 0 Then
                    DistTime.GetDistanceTime(Me, I, AssRefs(I), Distance_Text(I), Time_Text(I), Meters, Seconds)
                    Distance_Meters(I) = Meters
                    Time_Seconds(I) = Seconds
                End If
                Sql = "Insert into RS_RefGame (" &
                "Chp_ID,Game_ID,Ref_ID,Pos,Notified,Confirmed,ReminderSent,Paid,Distance_Text,Distance_Meters,Time_Text,Time_Seconds,Pay) " &
                "values (" & CStr(clsGlobals.Chp_ID) & "," & CStr(ItemID) & "," & CStr(AssRefs(I)) & "," & CStr(I) & ",'" & IIf(NotfRefs(I) = True, "Y", "N") & "','" & IIf(ConfRefs(I) = True, "Y", "N") & "','" & IIf(RemdRefs(I) = True, "Y", "N") & "','" & IIf(PaidRefs(I) = True, "Y", "N") & "'," & "'" & Replace(Distance_Text(I), "'", "''") & "'," & CStr(Meters) & "," & "'" & Replace(Time_Text(I), "'", "''") & "'," & CStr(Seconds) & "," & Dbo.SqlMoney(Pay(I)) & ")"
                clsGlobals.Dbo.GenNonQuerySql(Sql)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        Next I

    End Sub

End Class
