Option Explicit On
Imports System.Windows.Forms

''' <summary>
''' Matchups are drafted as 1-based positions among the selected teams and resolved through etTs and
''' etSs, so those must describe the same selection as TeamsSel and SitesSel.
''' </summary>
Public Class formCreateGames
    Public TeamsSel As DataTable
    Public SitesSel As DataTable

    Public etTs As ET.clsETEleTab = Nothing       'list of IDs for Teams selected for this game
    Public etSs As ET.clsETEleTab = Nothing       'list of IDs for Sites where this game will be played

    Public NGamesCreated As Integer = 0

    ''' <summary>
    ''' At least two teams are needed; with fewer the dialog closes as Cancel. Close does not end
    ''' this handler, so the list setup below still runs.
    ''' </summary>
    Private Sub formCreateGames_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If XTeams.oItems.Count > 1 Then
            dteGameDate.Value = (Date.Today.AddDays(1).ToShortDateString & " " & DBPrefs.strGameTime)
        Else
            MessageBox.Show("No Teams are defined yet." & vbCrLf & "Teams must be created in the database before Games can be automatically generated.", "No Teams Created Yet.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
        lblNumberOfGames.Text = NGamesCreated.ToString
        lblNumberOfSites.Text = "0"
        lblNumberOfTeams.Text = "0"

        ' These strings must match the Case labels in ChgDateTime exactly; any other text leaves
        ' game times unchanged.
        ddlUnits.Items.Clear()
        ddlUnits.Items.Add("Hours")
        ddlUnits.Items.Add("Days")
        ddlUnits.Items.Add("Months")
        ddlUnits.Items.Add("Years")
        ddlUnits.Items.Add("Minutes")

        ddlNumber.Items.Clear()
        ' The combo also accepts typed text, which is parsed with CDbl when games are created.
        For i = 1 To 60
            ddlNumber.Items.Add(i.ToString)
        Next

        ddlUnits.SelectedIndex = 0
        ddlNumber.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Create Games")
    End Sub

    Private Sub btnSelectTeams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectTeams.Click
        ' The prompt appears only when the grid is at least two rows short of XTeams.oItems.Count.
        If frmAll2.TblTeams.Rows.Count < XTeams.oItems.Count - 1 Then
            If AskYesNoCancel("Currently a Subset of Teams are Displayed." & vbCrLf & vbCrLf &
                                                     "Select from All Teams?", "Teams to Select from", True) Then
                frmAll2.ShowAllTeams()

            End If
            If blnEECancel Then Exit Sub
        End If
        TeamsSel = EtSelectTeams(etTs, "", "Select Teams")
        lblNumberOfTeams.Text = TeamsSel.Rows.Count.ToString
        ' The button is never disabled again, so both create routines recheck the team count.
        If TeamsSel.Rows.Count > 0 Then btnCreateGames.Enabled = True
    End Sub

    ''' <summary>
    ''' Team 1 stays fixed while the others rotate one slot per row. With an odd team count a zero
    ''' slot rotates with them and marks the bye.
    ''' </summary>
    Sub CreateGamesRoundRobin()
        Dim L As Integer            'new total number of games being created
        Dim NG As Integer = 0           'number of games created and added to the database
        Dim NT As Integer           'new total number of teams playing these games in the round robin matchups
        Dim Home As clsTeam = Nothing       'temp for defining team for homeid
        Dim Visitor As clsTeam = Nothing    'temp for defining a team for visitorid
        Dim MatchCnt As Integer     'count of games per game
        Dim MaxMatchCnt As Integer  'number of periods (rows) needed to play all matchups
        Dim FirstMatchIndex As Integer      'Index of first match that is not trash
        Dim LastMatchIndex As Integer   'Index of last match that is not trash

        Dim NK1 As Integer      'number of paired off teams for first matchup
        Dim NK As Integer       'number of sites selected
        Dim Dx As String       'used temporarily to print and evaluate paired off teams
        Dim MSpW As Integer     'number of matchups per period that are not a bye
        Dim MDpW As Integer     'number of games played per period
        Dim NGExisting As Integer       'number of games that already exist in the database
        Dim MatchNum As Integer         'running count of matchups being placed
        Dim NumGamesRejected As Integer     'number of games not created because of schedule conflicts

        Dim Yijk(,,) As Integer      'indexes for matchups ijk -> i= 1 is Home, 2 is Visitor, j is index to match (i.e. game played) ptr, k is scheduling periods (rows, e.g. weeks, months, ... with a current scheduling increment)
        Dim YFLijk(,,) As Integer   'indexes for matchups ijk -> i= 1 is Home, 2 is Visitor, j is index to match (i.e. game played) ptr, k is scheduling periods (rows, e.g. weeks, months, ... with a current scheduling increment)

        Dim Lg As Integer       'number of games played - calculated for one complete pass through the round robin endeavor.

        Dim Tt As Integer       'index used to step through counts
        Dim Tp As Integer       'index used to step through matchups for a game
        Dim Tk As Integer       'index used to step through Periods (rows on a table, schedule, ...)
        Dim StartDTP As Date     'starting date. time of first game
        Dim HomeGFx As Boolean      'true if Home git Game Field

        NG = 0
        NT = 0
        NumGamesRejected = 0

        'OK, get starting Date for 1st game and home Gf selection from form
        StartDTP = CDate(Date.Today.ToShortDateString & " " & DBPrefs.strGameTime)   'just in case, probably overridden by form value
        StartDTP = dteGameDate.Value
        HomeGFx = rbGSHome.Checked

        Try
            'Create Teams List from Selected Teams
            If Not TeamsSel Is Nothing Then NT = TeamsSel.Rows.Count

            'Check for No Teams Selected
            If NT = 0 Then
                System.Windows.Forms.MessageBox.Show("No Teams were selected.", "No Teams Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Initialize counts
            NG = 0
            MatchNum = 0
            NumGamesRejected = 0

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            NGExisting = XGames.oItems.Count    'number of current games that exist

            NK1 = (NT + 1) \ 2    'Repeat index to first match up asignment.

            MSpW = NK1
            If NT Mod 2 <> 0 Then
                MSpW = NK1 - 1
            End If

            'OK, now how many games will we create based on the number of teams selected?
            L = NT * (NT - 1) \ 2          'Repeat Index to last match up assignment

            ' Rows needed, rounded up: 5 teams give NK1 = 3, MSpW = 2, L = 10 and Lg = 5, while 4
            ' teams give 2, 2, 6 and 3. Upper bounds are inclusive and index 0 stays empty, so
            ' column 0 always reads as zero.
            Lg = (L + MSpW - 1) \ MSpW         'Number of Periods/Games - rows (Number of Games that Match up all of the teams is L\Lg
            ReDim Yijk(2, NK1, Lg)      'array used to draft out O matchups, makes # all possible matchups for one pass through the round robin (excpt for byes

            '       Round Robin Generator for a Group of Teams Matchups...........

            For Tk = 1 To Lg
                Dx = ""
                For Tt = 1 To NK1
                    ' NG is still zero while drafting, so this only trips when existing games
                    ' alone exceed XGames.LimMax.
                    If bLimitedVersion And (NGExisting + NG > XGames.LimMax) Then
                        MessageBox.Show("Maximum Games allowed in the Limited version: " & XGames.LimMax.ToString, "Limited Version Maximum Games Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit For
                    End If

                    If Tk = 1 Then  'special case
                        Yijk(1, Tt, Tk) = Tt
                        ' The first row pairs position t with NT + 1 - t, so 4 teams give 1-4 and
                        ' 2-3. With 5 teams the middle column pairs 3 with itself and is set to
                        ' zero as the bye.
                        Yijk(2, Tt, Tk) = ((NT - 1 - Tt) Mod (NT - 1)) + 2
                        If Yijk(1, Tt, Tk) = Yijk(2, Tt, Tk) Then
                            Yijk(2, Tt, Tk) = 0
                        End If
                    Else                'general case
                        ' Each row rotates the previous one: every home slot takes the home to its
                        ' left, column 2 takes the old visitor of column 1, the last column's
                        ' visitor takes its old home, and the other visitors shift left. Column 1
                        ' reads the empty column 0 and is then reset to team 1 below.
                        Yijk(1, Tt, Tk) = Yijk(1, Tt - 1, Tk - 1)
                        If Tt = 2 Then
                            Yijk(1, Tt, Tk) = Yijk(2, Tt - 1, Tk - 1)
                        End If
                        If Tt = NK1 Then
                            Yijk(2, Tt, Tk) = Yijk(1, Tt, Tk - 1)
                        Else
                            Yijk(2, Tt, Tk) = Yijk(2, Tt + 1, Tk - 1)
                        End If
                    End If
                    'Always have team 1 or more in the first column
                    If Tt = 1 Then Yijk(1, Tt, Tk) = 1

                    'Not all teams has a game, so we set it at a game with zed ;-)
                    Dx = Dx & Yijk(1, Tt, Tk).ToString & "," & Yijk(2, Tt, Tk).ToString & "   "

                Next
                ' The inner Exit For only leaves the column loop; this stops the row loop too.
                If bLimitedVersion And (NGExisting + NG > XGames.LimMax) Then
                    Exit For
                End If
            Next


            MDpW = NK1           'Default is to play all games in same "day" for one game
            MaxMatchCnt = Lg

            If Not HomeGFx Then
                If SitesSel Is Nothing Then
                Else
                    NK = SitesSel.Rows.Count
                End If

                If NK = 0 Then
                    System.Windows.Forms.MessageBox.Show("No Sites were selected.", "No Sites Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' Fewer sites than real games per row narrow the rows: 6 teams (15 games) on 2
                ' sites give MDpW = 2 and 8 rows.
                MDpW = MSpW
                If NK < MSpW Then MDpW = NK
                MaxMatchCnt = (L + MDpW - 1) \ MDpW

            End If

            ' With home sites this mirrors the draft row for row, with byes left as zero slots.
            ' With selected sites games are packed in order, MDpW per row, and the column number
            ' is used as the site position.
            ReDim YFLijk(2, MDpW, MaxMatchCnt)       'array needed to play all games - including paired off teams playing regardless of the max per day(row)

            MatchNum = 0
            For Tk = 1 To Lg  'rows
                For Tt = 1 To NK1  'columns/cases
                    If (Yijk(1, Tt, Tk) <> 0) And (Yijk(2, Tt, Tk) <> 0) Then           'Repeat Index to MaxMatchup


                        If HomeGFx Then 'Special condition
                            MatchCnt = Tk
                            Tp = Tt
                        Else
                            MatchNum = MatchNum + 1
                            ' With MDpW = 2 the fifth game lands in row 3, column 1.
                            MatchCnt = ((MatchNum - 1) \ MDpW) + 1
                            Tp = MatchNum - (MatchCnt - 1) * MDpW
                        End If
                        For i = 1 To 2
                            Try
                                YFLijk(i, Tp, MatchCnt) = Yijk(i, Tt, Tk)
                            Catch
                                MessageBox.Show("Copy Games Index problem")
                            End Try
                        Next
                    End If
                Next
            Next

            '        Now Create the Games...........
            MatchNum = 0
            For Tk = 1 To MaxMatchCnt  'rows

                Dx = ""
                For Tt = 1 To MDpW  'columns/cases
                    FirstMatchIndex = YFLijk(1, Tt, Tk)
                    LastMatchIndex = YFLijk(2, Tt, Tk)
                    If (FirstMatchIndex > 0) And (LastMatchIndex > 0) Then           'Repeat Index to MaxMatchup

                        MatchNum = MatchNum + 1
                        If MatchNum <= L Then
                            ' A position GetTeam cannot resolve skips the game without counting it
                            ' as rejected, but MatchNum has already advanced, so later start times
                            ' still leave its slot.
                            If GetTeam(etTs.ID(etTs.Ise(FirstMatchIndex)), Home) And GetTeam(etTs.ID(etTs.Ise(LastMatchIndex)), Visitor) Then
                                G = New clsGame
                                ' Odd rows keep the drafted home team and even rows swap sides, so
                                ' team 1 alternates between home and visitor.
                                If (Tk \ 2) * 2 <> Tk Then
                                    G.Home_ID = Home.ItemID
                                    G.Visitor_ID = Visitor.ItemID
                                Else        ' switch home and visitor every other row or team indexed
                                    G.Home_ID = Visitor.ItemID
                                    G.Visitor_ID = Home.ItemID
                                End If
                                G.GameDate = StartDTP


                                ' Offsets count from the first start time: per game it is
                                ' (MatchNum - 1) x increment, per round it is (row - 1) x
                                ' increment. With 2 Hours the fifth game starts 8 hours later, and
                                ' in round mode row 3 starts 4 hours later.
                                If rbIncrementGames.Checked Then
                                    ' CInt rounds to whole units. A non-numeric entry throws into
                                    ' the outer Catch after earlier games were already saved.
                                    ChgDateTime(G, CInt((MatchNum - 1) * CDbl(ddlNumber.Text)))
                                Else
                                    ChgDateTime(G, CInt((Tk - 1) * CDbl(ddlNumber.Text)))
                                End If

                                If Not HomeGFx Then G.Site_ID = etSs.ID(etSs.Ise(Tt))

                                'Add this item to the database (if it is not a pre-existing item in the database
                                Msg = ""
                                ' A refused game counts as a schedule conflict; one that AddtoDB
                                ' does not save is in neither count.
                                If XGames.IsOkToAddtoDB(G, Msg) Then
                                    If G.AddtoDB(False, True) Then
                                        NG = NG + 1
                                    End If
                                Else
                                    NumGamesRejected = NumGamesRejected + 1
                                End If

                            End If


                        End If
                    End If

                Next

            Next

            'update games count with our changes
            XGames.GetItemsFromDB()
            XAsss.GetItemsFromDB()
            blnGamesChanged = True
            blnAsssChanged = True
            ' This runs after both reloads so the main tables are rebuilt from the refreshed
            ' lists.
            frmAll2.InitTables()


            System.Windows.Forms.Cursor.Current = Cursors.Default
            Msg = NG.ToString & " Games Added." & vbCrLf
            If NumGamesRejected > 0 Then
                Msg = Msg & NumGamesRejected.ToString & " Games not created because Teams have Schedule conflicts."
            End If
            System.Windows.Forms.MessageBox.Show(Msg, "Games Added.", MessageBoxButtons.OK, MessageBoxIcon.Information)

            NGamesCreated += NG
            lblNumberOfGames.Text = NGamesCreated.ToString


        Catch ex As Exception
            MessageBox.Show("Problem in CreateGamesRoundRobin: " & ex.Message)
        End Try

    End Sub

    Sub CreateGamesSingleElim()
        Dim NG As Integer = 0       'number of games created and added to the database
        Dim NT As Integer    'new total number of teams playing these games
        Dim Home As clsTeam = Nothing       'temp for defining team for homeid
        Dim Visitor As clsTeam = Nothing    'temp for defining a team for visitorid
        Dim MatchCnt As Integer        'count of games per game
        Dim MaxMatchCnt As Integer  'number of periods (rows) needed to play all matchups
        Dim FirstMatchIndex As Integer
        Dim NK1 As Integer          'number of paired off teams for first matchup
        Dim NK As Integer           'number of sites selected
        Dim NM As Integer           'number of rounds
        Dim MSpW As Integer         'number of matches scheduled per week/month
        Dim MDpW As Integer         'number of matches played each day of the week/month
        Dim NGExisting As Integer   'number of games that already exist in the database
        Dim MatchNum As Integer     'running count of matchups being placed
        Dim s As String             'for printout - debugging  odd teams play this week t
        Dim k As Integer            'temp for switching teams
        Dim Yijk(,,) As Integer    'indexes for matchups ijk -> i= 1 is Home, 2 is Visitor, j is index to match (i.e. game played) ptr, k is scheduling periods (rows, e.g. weeks, months, ... with a current scheduling increment)
        Dim YFLijk(,,) As Integer  'indexes for matchups ijk -> i= 1 is Home, 2 is Visitor, j is index to match (i.e. game played) ptr, k is scheduling periods (rows, e.g. weeks, months, ... with a current scheduling increment)
        Dim HTk As Integer          'number of actual matchups in the first round

        Dim Tt As Integer       'index used to step through counts
        Dim Tp As Integer       'index used to step through matchups for a game
        Dim Tk As Integer       'index used to step through Periods (rows on a table, schedule, ...)
        Dim StartDTP As Date     'starting date. time of first game
        Dim HomeGFx As Boolean      'true if Home git Game Field
        Dim NumGamesRejected As Integer     'number of games not created because of schedule conflicts
        Dim GameIndex As Integer    'index to game
        Dim NumGamesPlayed As Integer  'number of games played


        NG = 0
        NT = 0

        'OK, get starting Date for 1st game and home Gf selection from form
        StartDTP = CDate(Date.Today.ToShortDateString & " " & DBPrefs.strGameTime)   'just in case, probably overridden by form value
        StartDTP = dteGameDate.Value
        HomeGFx = rbGSHome.Checked

        Try
            'Create Teams List from Selected Teams
            If Not TeamsSel Is Nothing Then NT = TeamsSel.Rows.Count

            'Check for No Teams Selected
            If NT = 0 Then
                System.Windows.Forms.MessageBox.Show("No Teams were selected.", "No Teams Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Initialize counts
            NG = 0
            MatchNum = 0
            NumGamesRejected = 0

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            NGExisting = XGames.oItems.Count    'number of current games that exist

            ' Rounds are the halvings, rounded up, needed to reach one team: 5 teams go 3, 2, 1,
            ' so NM = 3. A single team gives no rounds and no games.
            Do While NT > 1
                MSpW = (NT + 1) \ 2
                NM = NM + 1                           'number of rounds
                NT = MSpW
            Loop
            ' The round count loop consumed NT, so it is restored here.
            NT = TeamsSel.Rows.Count    're-assign
            NK1 = (NT + 1) \ 2


            ' One spare column is needed because round k reads columns 2t - 1 and 2t of round k -
            ' 1, and 2t can reach NK1 + 1, which always stays zero.
            ReDim Yijk(2, NK1 + 1, NM)      'array used to draft out O matchups, makes # all possible matchups (excpt for byes - which are kicked out)

            MSpW = NK1  'we initialize here.
            For Tk = 1 To NM  'choices of increments to skip - rows/weeks

                s = ""
                For Tt = 1 To MSpW  'columns/cases
                    If bLimitedVersion And ((NGExisting + NG) > XGames.LimMax) Then
                        MessageBox.Show("Maximum Games allowed in the Limited version: " & XGames.LimMax.ToString, "Limited Version Maximum Games Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit For
                    End If

                    If Tk = 1 Then    'initial assignment of team index for play - 1vs 2, 3 vs 4; etc.
                        Yijk(1, Tt, Tk) = (Tt * 2) - 1
                        Yijk(2, Tt, Tk) = Tt * 2
                        If Yijk(2, Tt, Tk) > NT Then
                            Yijk(2, Tt, Tk) = 0
                        Else
                            HTk = HTk + 1
                        End If
                    Else        'rounds k> 1 setup assignments based on actual winners
                        ' Each slot takes the home teams of two adjacent games from the last
                        ' round, so the home team is treated as the winner.
                        Yijk(1, Tt, Tk) = Yijk(1, (Tt * 2) - 1, Tk - 1)       'get game winners of last week first round; map to next week 1st game
                        Yijk(2, Tt, Tk) = Yijk(1, Tt * 2, Tk - 1)
                    End If
                    If ((Yijk(1, Tt, Tk) <> 0) And (Yijk(2, Tt, Tk) <> 0)) Then           'Repeat Index to MaxMatchup
                        NumGamesPlayed = NumGamesPlayed + 1
                    End If

                    s = s & Yijk(1, Tt, Tk).ToString & "," & Yijk(2, Tt, Tk).ToString & "   "

                Next
                If bLimitedVersion And ((NGExisting + NG) > XGames.LimMax) Then
                    Exit For
                End If

                ' With an odd field, the homes of the first and last column swap after the row is
                ' drafted. For 5 teams, 1-2, 3-4, 5-bye is saved as 5-2, 3-4, 1-bye, so team 1
                ' takes the bye. The next round reads the swapped row.
                If NT Mod 2 <> 0 Then      'odd number of teams, send first team from round 1 to round 2 teams as minimal adjustment to schedule
                    k = Yijk(1, 1, Tk)
                    Yijk(1, 1, Tk) = Yijk(1, MSpW, Tk)
                    Yijk(1, MSpW, Tk) = k
                End If
                ' The next round has as many teams as this round had columns. 5 teams give 4 real
                ' games and 8 teams give 7.
                NT = MSpW
                MSpW = ((MSpW + 1) \ 2)
            Next

            NT = TeamsSel.Rows.Count
            MDpW = NK1           'Default is to play all games in same "day" for one game
            MSpW = NK1
            MaxMatchCnt = NM

            If Not HomeGFx Then
                If SitesSel Is Nothing Then
                Else
                    NK = SitesSel.Rows.Count
                End If

                If NK = 0 Then
                    System.Windows.Forms.MessageBox.Show("No Sites were Selected.", "No Sites Selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                If NK < NK1 Then MDpW = NK
                MSpW = MDpW 'reset
                ' Rows must hold every game, rounded up, and are never fewer than the rounds: 8
                ' teams (7 games) on 4 sites give 2, raised to 3.
                MaxMatchCnt = (NumGamesPlayed + MSpW - 1) \ MSpW
                If MaxMatchCnt < NM Then MaxMatchCnt = NM
            End If

            ' With selected sites, rows are packed MDpW games at a time, so one row can hold games
            ' from two rounds; the Rounds increment then follows rows, not rounds.
            ReDim YFLijk(2, MDpW + 1, MaxMatchCnt)       'array needed to play all games - including paired off teams playing regardless of the max per day(row)
            MatchNum = 0
            For Tk = 1 To NM  'rows
                For Tt = 1 To NK1  'columns/cases
                    If (Yijk(1, Tt, Tk) <> 0) And (Yijk(2, Tt, Tk) <> 0) Then           'Repeat Index to MaxMatchup

                        If HomeGFx Then 'General condition restriction to force out times needed.
                            MatchCnt = Tk
                            Tp = Tt
                        Else
                            MatchNum = MatchNum + 1
                            MatchCnt = ((MatchNum - 1) \ MSpW) + 1
                            Tp = MatchNum - (MatchCnt - 1) * MSpW

                        End If

                        For i = 1 To 2
                            Try
                                YFLijk(i, Tp, MatchCnt) = Yijk(i, Tt, Tk)
                            Catch
                                MessageBox.Show("Copy Games Index problem")
                            End Try
                        Next
                    End If
                Next
            Next

            '        Now Create the Games...........
            MatchNum = 0
            For Tk = 1 To MaxMatchCnt  'rows

                s = ""
                For Tt = 1 To MSpW  'columns/cases
                    FirstMatchIndex = YFLijk(1, Tt, Tk)
                    GameIndex = YFLijk(2, Tt, Tk)
                    If (FirstMatchIndex > 0) And (GameIndex > 0) Then           'Repeat Index to MaxMatchup

                        MatchNum = MatchNum + 1
                        ' Creation is capped at the NT - 1 real games counted while drafting.
                        If MatchNum <= NumGamesPlayed Then
                            If GetTeam(etTs.ID(etTs.Ise(FirstMatchIndex)), Home) And GetTeam(etTs.ID(etTs.Ise(GameIndex)), Visitor) Then
                                G = New clsGame
                                G.Home_ID = Home.ItemID
                                G.Visitor_ID = Visitor.ItemID
                                G.GameDate = StartDTP

                                If rbIncrementRounds.Checked Then
                                    ChgDateTime(G, CInt((Tk - 1) * CDbl(ddlNumber.Text)))
                                Else
                                    ChgDateTime(G, CInt((MatchNum - 1) * CDbl(ddlNumber.Text)))
                                End If

                                If Not HomeGFx Then G.Site_ID = etSs.ID(etSs.Ise(Tt))
                                Msg = ""
                                If XGames.IsOkToAddtoDB(G, Msg) Then
                                    If G.AddtoDB(False, True) Then
                                        NG = NG + 1
                                    End If
                                Else
                                    NumGamesRejected = NumGamesRejected + 1
                                End If
                            End If 'game created with this site and teams - teams already assigned - so a winner needs to be determined by the user.


                        End If


                        s = s & YFLijk(1, Tt, Tk).ToString & "," & YFLijk(2, Tt, Tk).ToString & "   "

                    End If

                Next

            Next


            'update games count with our changes
            XGames.GetItemsFromDB()
            XAsss.GetItemsFromDB()
            blnGamesChanged = True
            blnAsssChanged = True
            frmAll2.InitTables()


            System.Windows.Forms.Cursor.Current = Cursors.Default
            Msg = NG.ToString & " Games Added." & vbCrLf
            If NumGamesRejected > 0 Then
                Msg = Msg & NumGamesRejected.ToString & " Games not created because Teams have Schedule conflicts." & vbCrLf
            End If
            Msg = Msg & "The first " & HTk.ToString & " Games created are actual matchups, after that matches were created from randomly selected winners.  Replace those Teams with Actual winners."

            System.Windows.Forms.MessageBox.Show(Msg, "Games Added.", MessageBoxButtons.OK, MessageBoxIcon.Information)

            NGamesCreated += NG
            lblNumberOfGames.Text = NGamesCreated.ToString

        Catch ex As Exception
            MessageBox.Show("Problem in CreateGamesSingleElim: " & ex.Message)
        End Try

    End Sub

    Private Sub btnCreateGames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateGames.Click
        If rbRoundRobin.Checked Then
            CreateGamesRoundRobin()
        ElseIf rbSingleElim.Checked Then
            CreateGamesSingleElim()
        End If

    End Sub

    ''' <summary>
    ''' NUnits of zero leaves the time unchanged. AddMonths clips the day to the month's length, so
    ''' January 31 plus one month gives the last day of February.
    ''' </summary>
    Sub ChgDateTime(ByRef G As clsGame, ByVal NUnits As Integer)
        'Increments Game date/time based on the Increment value and Increment Unit Specification
        Select Case ddlUnits.Text
            Case "Hours"
                G.GameDate = G.GameDate.AddHours(NUnits)
            Case "Days"
                G.GameDate = G.GameDate.AddDays(NUnits)
            Case "Months"
                G.GameDate = G.GameDate.AddMonths(NUnits)
            Case "Years"
                G.GameDate = G.GameDate.AddYears(NUnits)
            Case "Minutes"
                G.GameDate = G.GameDate.AddMinutes(NUnits)
        End Select

    End Sub

    Private Sub btnSelectGenGameSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectGenGameSites.Click
        Dim blnGenSite As Boolean = True

        SitesSel = EtSelectSites(etSs, "", "Select Sites")
        For Each drow As DataRow In SitesSel.Rows
            ' Sites whose column 2 differs from "General GameSites" only trigger a warning and
            ' stay selected.
            If drow(2).ToString <> "General GameSites" Then blnGenSite = False
        Next
        lblNumberOfSites.Text = SitesSel.Rows.Count.ToString
        If Not blnGenSite Then System.Windows.Forms.MessageBox.Show("Some Selected Sites are not 'General GamesSites'.", "Not All 'General GamesSites'", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


    'Setup infrastructure needed for use of game site and Home/General Site field buttons
    Private Sub rbGSGenFields_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGSHome.CheckedChanged, rbGSGenFields.CheckedChanged
        ' A previous SitesSel is kept when switching back to home sites but is ignored there.
        btnSelectGenGameSites.Enabled = rbGSGenFields.Checked

    End Sub

End Class
