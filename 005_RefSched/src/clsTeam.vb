' Maps a team record to and from the RS_Teams table and builds the short or full team name shown
' to users. Each SQL statement is built as a string with text values escaped by SqlQ; GetData then
' fills the fields from a reader row produced by the GetFldsFromDBSql query. The display name
' depends on the shared counts NSchClubsUsed and NLeaguesUsed. RemoveFromDB refreshes those counts
' after a delete, and IsOkToRemoveFromDB is the confirmation step that asks the user before it.
Option Explicit On

Imports OleDb

<Serializable()> Public Class clsTeam
    Inherits clsItem

    ''' <summary>
    ''' Declared with New Integer, so it starts at 0.
    ''' </summary>
    Public SchClubID As New Integer
    Public League As String = ""
    Public NickName As String = ""
    Public CoachFirstname As String = ""
    Public CoachLastname As String = ""
    Public CoachHomePhone As String = ""
    Public CoachWorkPhone As String = ""
    Public CoachCellPhone As String = ""
    Public CoachEmail As String = ""
    Public AgeGroup As String = ""
    ''' <summary>
    ''' Stored in the Class column. League is stored in TeamType, and Password is stored in
    ''' InternetPassword.
    ''' </summary>
    Public Clss As String = ""
    Public SchClubName As String = ""
    Public Password As String = ""
    Public LastLoginDate As Date = "01/01/1900"

    Sub New()
        MyBase.New()
        ItemID = 0
        DIDfld = "TeamDID"
        ItemType = "Team"
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal: O'Neil becomes
    ''' O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlQ(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function

    Public Overrides ReadOnly Property TextA() As String
        'Show SchClub only if More than 1 SchClub, show Nickname only if More than 1 Team for that SchClub/League
        Get
            If Not bDoImport Then
                ' The short forms are used only outside import, and they drop parts that every
                ' team shares. With one club and one league, the name is just "Red". With one club
                ' and two leagues, it is "U12;Red". Because these returns come before the ID
                ' check, an ID of 0 can still give a short name here instead of "None".
                If NSchClubsUsed = 1 And NLeaguesUsed = 1 And NickName.Length > 0 Then Return NickName
                If NSchClubsUsed = 1 Then Return League & ";" & NickName
                If NLeaguesUsed = 1 Then Return SchClubName & ";" & NickName
            End If

            ' Fills a missing club name from the XSchClubs cache, keyed by SchClubID, and keeps it
            ' in the field for later calls.
            If SchClubName.Length = 0 AndAlso XSchClubs.oItems.Contains(Me.SchClubID) Then
                S = XSchClubs.oItems(Me.SchClubID)
                SchClubName = S.Name
            End If
            If ID = 0 Then Return "None"
            Return SchClubName & ";" & League & ";" & NickName
        End Get
    End Property

    Public Overrides ReadOnly Property TextAFull() As String
        Get
            ' Always gives all three parts, lower-cased and trimmed, whatever the club and league
            ' counts are.
            Return (SchClubName & ";" & League & ";" & NickName).ToLower.Trim
        End Get
    End Property

    Public Overrides Function AddtoDBSql() As String
        ' Text columns are quoted through SqlQ, the ID columns are concatenated as raw numbers,
        ' and the date is formatted by Dbo.SqlDateTime.
        Return "Insert into RS_Teams (DID,Chp_ID,SchClub_ID,TeamType,NickName,AgeGroup,Class,CoachFirstname,CoachLastname,InternetPassword,CoachHomePhone,CoachWorkPhone,CoachCellPhone,CoachEmail,LastLoginDate" &
                " ) values (" &
                DID.ToString & "," & Chp_ID & "," &
                SchClubID & ",'" & SqlQ(League) & "','" & SqlQ(NickName) & "','" & SqlQ(AgeGroup) & "','" & SqlQ(Clss) & "','" & SqlQ(CoachFirstname) & "','" & SqlQ(CoachLastname) & "','" & SqlQ(Password) & "','" & SqlQ(CoachHomePhone) & "','" & SqlQ(CoachWorkPhone) & "','" & SqlQ(CoachCellPhone) & "','" & SqlQ(CoachEmail) & "'," &
                Dbo.SqlDateTime(LastLoginDate) &
                " )"
    End Function

    Public Overrides Function SavetoDBSql() As String
        ' The row is matched on Team_Id. The statement leaves DID, Chp_ID and LastLoginDate in the
        ' row unchanged.
        Return "Update RS_Teams Set SchClub_ID=" & SchClubID &
                    ",TeamType='" & SqlQ(League) &
                    "',NickName='" & SqlQ(NickName) &
                    "',Class='" & SqlQ(Clss) &
                    "',AgeGroup='" & SqlQ(AgeGroup) &
                    "',CoachFirstname='" & SqlQ(CoachFirstname) &
                    "',CoachLastname='" & SqlQ(CoachLastname) &
                    "',InternetPassword='" & SqlQ(Password) &
                    "',CoachHomePhone='" & SqlQ(CoachHomePhone) &
                    "',CoachWorkPhone='" & SqlQ(CoachWorkPhone) &
                    "',CoachCellPhone='" & SqlQ(CoachCellPhone) &
                    "',CoachEmail='" & SqlQ(CoachEmail) &
                    "'where Team_Id=" & ItemID
    End Function

    Public Overrides Function RemoveFromDB() As Boolean
        Dim Sql As String

        If NoWrite() Then Return False
        Try
            Sql = "Delete from RS_Teams where Team_Id=" & ItemID
            Dbo.GenNonQuerySql(Sql)
            ' The team row is gone by this point, so the club and league counts are recomputed.
            ' This lets later names and queries use the new numbers.
            SetNSchClubsLeaguesUsed()

            ' The game IDs are read before the games are deleted, because RS_RefGame rows are
            ' removed per game and need those IDs.
            Sql = "Select Game_ID From RS_Games where RS_Games.Home_ID=" & ItemID & " or RS_Games.Visitor_ID=" & ItemID
            Dr = Dbo.GenGetReader(Sql)
            Try
                Do While Dr.Read
                    Sql = "Delete from RS_RefGame where Game_ID=" & Dr(0).ToString
                    Dbo.GenNonQuerySql(Sql)
                Loop
            Finally
                ' The reader is closed in Finally, so it is released even if a delete inside the
                ' loop throws.
                Dr.Close()
                Dr.Dispose()
            End Try
            Sql = "Delete from RS_Games where RS_Games.Home_ID=" & ItemID & " or RS_Games.Visitor_ID=" & ItemID
            Dbo.GenNonQuerySql(Sql)

            ' Players are not deleted. They are unassigned by setting Team_ID to 0, but only
            ' within this Chp_ID.
            Sql = "Update RS_Players Set Team_ID=0 where Team_ID=" & ItemID & " and Chp_ID=" & Chp_ID
            Dbo.GenNonQuerySql(Sql)
            Return True
        Catch ex As Exception
            MessageBox.Show("Unable to read Games/Teams Table in Database." & br & "Table may be in Edit mode.")
            Return False
        End Try
    End Function

    Public Overrides Function GetFldsFromDBSql() As String
        Return "Select RS_Teams.*,RS_SchClubs.SchClubName," &
            Dbo.SqlTeamName("RS_SchClubs", "RS_Teams", NSchClubsUsed, NLeaguesUsed) & " as ItemText" &
            " from RS_Teams left join RS_SchClubs on RS_Teams.SchClub_ID=RS_SchClubs.SchClub_ID "
    End Function

    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() & " where Team_Id=" & ItemID
    End Function

    Public Overrides Function GetItemFromDBSql_DID() As String
        ' Selects the team by DID within the current Chp_ID, not by Team_Id.
        Return GetFldsFromDBSql() & " Where RS_Teams.Chp_ID=" & Chp_ID.ToString & " and RS_Teams.DID=" & DID
    End Function

    Public Overrides Function GetItemIDFromDBSql() As String
        ' Matches on club, TeamType and NickName only. It does not filter by Chp_ID.
        Return "Select Team_ID From RS_Teams" &
            " Where SchClub_ID=" & SchClubID.ToString & " and TeamType='" & SqlQ(League) & "' and NickName='" & SqlQ(NickName) & "' "
    End Function

    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is appended straight after the Chp_ID filter, so it must be empty or start
        ' with a conjunction. Rows are ordered by the same expression that produces ItemText.
        Return GetFldsFromDBSql() & " Where RS_Teams.Chp_ID=" & Chp_ID.ToString &
                    Constraints &
                    " Order by " & Dbo.SqlTeamName("RS_SchClubs", "RS_Teams", NSchClubsUsed, NLeaguesUsed) & ""
    End Function

    Public Overrides Function GetItemTextFromDBSql() As String
        Return GetFldsFromDBSql() & " Where RS_Teams.Chp_ID=" & Chp_ID.ToString & " and RS_Teams.SchClub_ID=" & SchClubID.ToString & " and TeamType='" & SqlQ(League) & "' and NickName='" & SqlQ(NickName) & "' "
    End Function

    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)
        ItemID = Rw("Team_ID")
        ' Every field is reset first, so a null column never keeps a value from the previously
        ' loaded team. LastLoginDate is not reset, though, so a null there leaves its current
        ' value.
        DID = 0
        ItemText = ""
        SchClubID = 0
        League = ""
        NickName = ""      'Can be the FULLname if no Teams set up yet
        AgeGroup = ""
        Clss = ""
        CoachFirstname = ""
        CoachLastname = ""
        ' When InternetPassword is null, the password falls back to the DBPrefs default.
        Password = DBPrefs.strDefRefIntPassword
        CoachHomePhone = ""
        CoachWorkPhone = ""
        CoachCellPhone = ""
        CoachEmail = ""
        SchClubName = ""

        If Not IsDBNull(Rw("DID")) Then DID = Rw("DID")
        If Not IsDBNull(Rw("ItemText")) Then ItemText = Rw("ItemText")
        If Not IsDBNull(Rw("SchClub_ID")) Then SchClubID = Rw("SchClub_ID")
        If Not IsDBNull(Rw("TeamType")) Then League = Rw("TeamType")
        If Not IsDBNull(Rw("NickName")) Then NickName = Rw("NickName")
        If Not IsDBNull(Rw("Class")) Then Clss = Rw("Class")
        If Not IsDBNull(Rw("AgeGroup")) Then AgeGroup = Rw("AgeGroup")
        If Not IsDBNull(Rw("CoachFirstname")) Then CoachFirstname = Rw("CoachFirstname")
        If Not IsDBNull(Rw("CoachLastname")) Then CoachLastname = Rw("CoachLastname")
        If Not IsDBNull(Rw("CoachHomePhone")) Then CoachHomePhone = Rw("CoachHomePhone")
        If Not IsDBNull(Rw("CoachWorkPhone")) Then CoachWorkPhone = Rw("CoachWorkPhone")
        If Not IsDBNull(Rw("CoachCellPhone")) Then CoachCellPhone = Rw("CoachCellPhone")
        If Not IsDBNull(Rw("CoachEmail")) Then CoachEmail = Rw("CoachEmail")
        If Not IsDBNull(Rw("SchClubName")) Then SchClubName = Rw("SchClubName")
        If Not IsDBNull(Rw("InternetPassword")) Then Password = Rw("InternetPassword")
        If Not IsDBNull(Rw("LastLoginDate")) Then LastLoginDate = Rw("LastLoginDate")
    End Sub

    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim Sql As String
        Dim GameCt As Integer
        Dim PlayerCt As Integer
        Dim ConfirmMsg As String = ""
        Dim DeleteMsg As String = ""
        Dim bOkToDelete As Boolean = True

        Try
            Sql = "Select Count(*) from RS_Games where RS_Games.Home_ID=" & ItemID & " or RS_Games.Visitor_ID=" & ItemID
            Dbo.GetSingleValueOrFirst(Sql, ConfirmMsg, GameCt)
            If GameCt > 0 Then
                ' The item is reloaded so that Text in the message names this team.
                GetFromDB(ItemID)
                DeleteMsg = Text & " is currently assigned to " & GameCt & " Game(s).  Deleting it will also delete it's Games." & br
                bOkToDelete = False
            End If

            Sql = "Select Count(*) from RS_Players where Team_ID=" & ItemID & " and Chp_ID=" & Chp_ID
            Dbo.GetSingleValueOrFirst(Sql, ConfirmMsg, PlayerCt)
            If PlayerCt > 0 Then
                GetFromDB(ItemID)
                DeleteMsg = DeleteMsg & Text & " currently has " & PlayerCt & " Player(s)." & br
                bOkToDelete = False
            End If

            ' If the team has any games or players, the user is always asked, whatever bAsk is.
            ' For 3 games and 0 players, the prompt lists only the games line. With neither, the
            ' prompt appears only when bAsk is set.
            If GameCt > 0 Or PlayerCt > 0 Then
                bOkToDelete = (MessageBox.Show(DeleteMsg & br & "Do you still want to delete the Team (and its Games)?", "Delete " & Text & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            ElseIf bAsk Then
                bOkToDelete = (MessageBox.Show("Delete Team: " & Text & "?", "Delete Team?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            Else
                bOkToDelete = True
            End If
            Return bOkToDelete
        Catch ex As Exception
            ' Any read failure cancels the removal by returning False.
            MessageBox.Show("Unable to read Games Table in Database." & br & "Table may be in Edit mode.")
            Return False
        End Try
    End Function

    Public Overrides Sub Show(ByVal TeamNum As Integer)
        ' A new form is created on each call. ShowItem is set after Setup, and ShowDialog blocks
        ' until the user closes the form.
        frmTeam = New formTeamAddEdit
        frmTeam.WindowState = FormWindowState.Normal
        frmTeam.Setup()
        frmTeam.ShowItem = TeamNum
        frmTeam.BringToFront()
        frmTeam.ShowDialog()
    End Sub
End Class
