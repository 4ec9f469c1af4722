Option Strict Off
Option Explicit On

Imports GenSubs

Partial Public Class formQuickAdd
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the Sites page. Each filled slot is added to the database unless a site with the same
    ''' text already exists, and a message reports how many were added. For example, if 3 slots are
    ''' filled and 1 of them already exists, the final message reads "2 Sites added" when both
    ''' inserts return True.
    ''' </summary>
    Private Sub btnSitesSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSitesAdd.Click
        ' This step has to run first. It copies the ten text boxes and the chosen school/club into
        ' Sites(1..NSlots), and the loop below reads those objects.
        SiteStorePage()

        clsGlobals.XSchClubs.FindItemWithText(cmbSitesSchClub.Text, clsGlobals.S)

        Dim SitesAdded As Integer
        ' Slots with an empty GameSite are skipped. SiteStorePage writes every slot, so a blank
        ' text box gives an empty name here rather than stale text.
        For i = 1 To NSlots
            clsGlobals.Si = Sites(i)
            If clsGlobals.Si IsNot Nothing AndAlso clsGlobals.Si.GameSite.Length > 0 Then
                ' The duplicate check compares on the site's TextA. A duplicate only shows a
                ' message and is not counted, and the loop goes on to the next slot.
                If clsGlobals.Si.ExistsInDBText(clsGlobals.Si.TextA, False) Then
                    System.Windows.Forms.MessageBox.Show(clsGlobals.Si.GameSite & " is already in the database.")
                Else
                    If clsGlobals.Si.AddtoDB(False, True) Then SitesAdded += 1
                End If
            End If
        Next
        ' Switches the main list form to its tab 4 and refreshes it so the new sites show up
        ' there, then shows this form again.
        clsGlobals.frmAll2.TC.SelectTab(4)
        clsGlobals.frmMain.RefreshFrmAll2(False)
        MyBase.Show()
        System.Windows.Forms.MessageBox.Show(SitesAdded.ToString & " Sites added to database.")
    End Sub
    ''' <summary>
    ''' Overwrites slot i with text box i for all ten slots, including empty ones. Every slot gets
    ''' the same school/club taken from cmbSitesSchClub.
    ''' </summary>
    Public Sub SiteStorePage()

        QAddSite(1, txtSiteName1.Text)
        QAddSite(2, txtSiteName2.Text)
        QAddSite(3, txtSiteName3.Text)
        QAddSite(4, txtSiteName4.Text)
        QAddSite(5, txtSiteName5.Text)
        QAddSite(6, txtSiteName6.Text)
        QAddSite(7, txtSiteName7.Text)
        QAddSite(8, txtSiteName8.Text)
        QAddSite(9, txtSiteName9.Text)
        QAddSite(10, txtSiteName10.Text)
    End Sub

    ''' <summary>
    ''' Sites(N) must already hold an object, because the property assignments would fail on
    ''' Nothing. The clear button fills slots 1..NSlots with new clsSite objects for this reason.
    ''' The club ID comes from clsGlobals.S, which the lookup just before it fills by matching the
    ''' combo text.
    ''' </summary>
    Public Sub QAddSite(ByVal N As Integer, ByVal strSite As String)
        Dim n1 As Integer = N
        clsGlobals.Si = Sites(n1)
        clsGlobals.XSchClubs.FindItemWithText(cmbSitesSchClub.Text, clsGlobals.S)
        clsGlobals.Si.SchClubID = clsGlobals.S.ID
        clsGlobals.Si.SchClubName = cmbSitesSchClub.Text
        clsGlobals.Si.GameSite = strSite
    End Sub

    Private Sub btnSitesClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSitesClear.Click
        ' Clearing only happens after a Yes answer; No leaves every slot and text box as it is.
        If System.Windows.Forms.MessageBox.Show("Clear all displayed Sites?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' ReDim gives indexes 0..NSlots, and only 1..NSlots are filled. This keeps slot
            ' numbers equal to the control suffixes 1–10.
            ReDim Sites(NSlots)
            For i = 1 To NSlots
                Sites(i) = New clsSite
            Next
            SetupSitePage()
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all ten home-team combos. It finds which row raised the event and reloads
    ''' only that row's game-site list, so the list follows the chosen team's school/club.
    ''' </summary>
    Private Sub cmbHomeTeam1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbHomeTeam1.SelectedIndexChanged, cmbHomeTeam2.SelectedIndexChanged, cmbHomeTeam3.SelectedIndexChanged, cmbHomeTeam4.SelectedIndexChanged, cmbHomeTeam5.SelectedIndexChanged, cmbHomeTeam6.SelectedIndexChanged, cmbHomeTeam7.SelectedIndexChanged, cmbHomeTeam8.SelectedIndexChanged, cmbHomeTeam9.SelectedIndexChanged, cmbHomeTeam10.SelectedIndexChanged
        If sender Is cmbHomeTeam1 Then
            LoadGameSites(cmbGameSite1, cmbHomeTeam1)
        ElseIf sender Is cmbHomeTeam2 Then
            LoadGameSites(cmbGameSite2, cmbHomeTeam2)
        ElseIf sender Is cmbHomeTeam3 Then
            LoadGameSites(cmbGameSite3, cmbHomeTeam3)
        ElseIf sender Is cmbHomeTeam4 Then
            LoadGameSites(cmbGameSite4, cmbHomeTeam4)
        ElseIf sender Is cmbHomeTeam5 Then
            LoadGameSites(cmbGameSite5, cmbHomeTeam5)
        ElseIf sender Is cmbHomeTeam6 Then
            LoadGameSites(cmbGameSite6, cmbHomeTeam6)
        ElseIf sender Is cmbHomeTeam7 Then
            LoadGameSites(cmbGameSite7, cmbHomeTeam7)
        ElseIf sender Is cmbHomeTeam8 Then
            LoadGameSites(cmbGameSite8, cmbHomeTeam8)
        ElseIf sender Is cmbHomeTeam9 Then
            LoadGameSites(cmbGameSite9, cmbHomeTeam9)
        ElseIf sender Is cmbHomeTeam10 Then
            LoadGameSites(cmbGameSite10, cmbHomeTeam10)
        End If
    End Sub

    ''' <summary>
    ''' Builds a grid combo column bound to a "Ref1" data property. It is 90 pixels wide in the
    ''' grid, but its drop-down is 160 pixels wide and shows up to 10 items.
    ''' </summary>
    Private Function CreateComboBoxColumn() As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim comboRef As New DataGridViewComboBoxColumn

        With comboRef
            .Name = "Ref1"
            .DataPropertyName = "Ref1"
            .HeaderText = "Ref1"
            .DropDownWidth = 160
            .Width = 90
            .MaxDropDownItems = 10
            .FlatStyle = FlatStyle.Flat
        End With
        Return comboRef
    End Function

    ''' <summary>
    ''' A change to either Games filter rebuilds every game row through LoadGameCntrls. That also
    ''' resets the times and replaces Games(1..NSlots).
    ''' </summary>
    Private Sub cmbGamesSchClub_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbGamesSchClub.SelectedIndexChanged, cmbGamesLeague.SelectedIndexChanged
        LoadGameCntrls()
    End Sub
    Private Sub TextBox9_TextChanged(sender As Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Keeps the main list form on the same tab index as this form and refreshes it. It then fills
    ''' the combos of the newly selected tab: 2 = leagues, 3 = school/clubs, 4 = sites, 5 = games.
    ''' The wait cursor stays on until the end of the method.
    ''' </summary>
    Private Sub TC_Selected(sender As Object, e As System.Windows.Forms.TabControlEventArgs) Handles TC.Selected
        Cursor = Cursors.WaitCursor
        clsGlobals.frmAll2.TC.SelectTab(TC.SelectedIndex)
        clsGlobals.frmMain.RefreshFrmAll2(False)
        MyBase.Show()

        If TC.SelectedIndex = 2 Then
            cmbLeague1.Items.Clear()
            cmbLeague2.Items.Clear()
            cmbLeague3.Items.Clear()
            cmbLeague4.Items.Clear()
            cmbLeague5.Items.Clear()
            cmbLeague6.Items.Clear()
            cmbLeague7.Items.Clear()
            cmbLeague8.Items.Clear()
            cmbLeague9.Items.Clear()
            cmbLeague10.Items.Clear()

            ' Every row's league combo gets the same AvlLeagues entries, in array order.
            For i = 0 To clsGlobals.AvlLeagues.Length - 1
                cmbLeague1.Items.Add(clsGlobals.AvlLeagues(i))
                cmbLeague2.Items.Add(clsGlobals.AvlLeagues(i))
                cmbLeague3.Items.Add(clsGlobals.AvlLeagues(i))
                cmbLeague4.Items.Add(clsGlobals.AvlLeagues(i))
                cmbLeague5.Items.Add(clsGlobals.AvlLeagues(i))
                cmbLeague6.Items.Add(clsGlobals.AvlLeagues(i))
                cmbLeague7.Items.Add(clsGlobals.AvlLeagues(i))
                cmbLeague8.Items.Add(clsGlobals.AvlLeagues(i))
                cmbLeague9.Items.Add(clsGlobals.AvlLeagues(i))
                cmbLeague10.Items.Add(clsGlobals.AvlLeagues(i))
            Next i
        ElseIf TC.SelectedIndex = 3 Then ' SchClubsTab
            cmbSchClub.Items.Clear()
            cmbSchClub.Items.Add("All")
            Dim arr As New List(Of clsSchClub)
            ' The dictionary values are copied into a list so they can be sorted with clsSchClub's
            ' own comparison before they are listed.
            For Each kvp As DictionaryEntry In clsGlobals.XSchClubs.oItems
                S = kvp.Value
                arr.Add(S)
            Next
            arr.Sort()
            For i = 0 To arr.Count - 1
                S = arr.Item(i)
                ' Only entries with an ID above 0 are listed. "All" stays at index 0, so the
                ' SelectedIndex = 0 below selects it.
                If S.ID > 0 Then cmbSchClub.Items.Add(S.TextA)
            Next
            cmbSchClub.SelectedIndex = 0

            cmbTeamType1.Items.Clear()
            cmbTeamType2.Items.Clear()
            cmbTeamType3.Items.Clear()
            cmbTeamType4.Items.Clear()
            cmbTeamType5.Items.Clear()
            cmbTeamType6.Items.Clear()
            cmbTeamType7.Items.Clear()
            cmbTeamType8.Items.Clear()
            cmbTeamType9.Items.Clear()
            cmbTeamType10.Items.Clear()

            ' When the league table has more than one entry, the team-type combos use the stored
            ' leagues with ID > 0. With 0 or 1 entries they fall back to the fixed AvlLeagues
            ' list.
            If clsGlobals.XLeagues.oItems.Count > 1 Then
                For Each kvp As DictionaryEntry In clsGlobals.XLeagues.oItems
                    L = kvp.Value
                    If L.ID > 0 Then
                        cmbTeamType1.Items.Add(L.League)
                        cmbTeamType2.Items.Add(L.League)
                        cmbTeamType3.Items.Add(L.League)
                        cmbTeamType4.Items.Add(L.League)
                        cmbTeamType5.Items.Add(L.League)
                        cmbTeamType6.Items.Add(L.League)
                        cmbTeamType7.Items.Add(L.League)
                        cmbTeamType8.Items.Add(L.League)
                        cmbTeamType9.Items.Add(L.League)
                        cmbTeamType10.Items.Add(L.League)
                    End If
                Next kvp
            Else
                For i = 0 To clsGlobals.AvlLeagues.Length - 1
                    cmbTeamType1.Items.Add(clsGlobals.AvlLeagues(i))
                    cmbTeamType2.Items.Add(clsGlobals.AvlLeagues(i))
                    cmbTeamType3.Items.Add(clsGlobals.AvlLeagues(i))
                    cmbTeamType4.Items.Add(clsGlobals.AvlLeagues(i))
                    cmbTeamType5.Items.Add(clsGlobals.AvlLeagues(i))
                    cmbTeamType6.Items.Add(clsGlobals.AvlLeagues(i))
                    cmbTeamType7.Items.Add(clsGlobals.AvlLeagues(i))
                    cmbTeamType8.Items.Add(clsGlobals.AvlLeagues(i))
                    cmbTeamType9.Items.Add(clsGlobals.AvlLeagues(i))
                    cmbTeamType10.Items.Add(clsGlobals.AvlLeagues(i))
                Next i
            End If

        ElseIf TC.SelectedIndex = 4 Then ' SitesTab
            cmbSitesSchClub.Items.Clear()
            ' Index 0 is "General GamesSites", and it is selected after the clubs are added.
            cmbSitesSchClub.Items.Add("General GamesSites")
            Dim arr As New List(Of clsSchClub)
            For Each kvp As DictionaryEntry In clsGlobals.XSchClubs.oItems
                S = kvp.Value
                arr.Add(S)
            Next
            arr.Sort()
            For i = 0 To arr.Count - 1
                S = arr.Item(i)
                If S.ID > 0 Then cmbSitesSchClub.Items.Add(S.TextA)
            Next
            cmbSitesSchClub.SelectedIndex = 0

        ElseIf TC.SelectedIndex = 5 Then 'GamesTab
            ' Setting SelectedIndex on either filter raises its SelectedIndexChanged event, which
            ' already runs LoadGameCntrls. The call at the end runs it once more after both
            ' filters are set to "All".
            cmbGamesSchClub.Items.Clear()
            cmbGamesSchClub.Items.Add("All")
            Dim arr As New List(Of clsSchClub)
            For Each kvp As DictionaryEntry In clsGlobals.XSchClubs.oItems
                S = kvp.Value
                arr.Add(S)
            Next
            arr.Sort()
            For i = 0 To arr.Count - 1
                S = arr.Item(i)
                If S.ID > 0 Then cmbGamesSchClub.Items.Add(S.TextA)
            Next
            cmbGamesSchClub.SelectedIndex = 0

            cmbGamesLeague.Items.Clear()
            cmbGamesLeague.Items.Add("All")

            Dim arrL As New List(Of clsLeague)
            For Each kvp As DictionaryEntry In clsGlobals.XLeagues.oItems
                L = kvp.Value
                arrL.Add(L)
            Next
            ' Leagues are sorted with clsLeague's comparison and listed by TextA. IDs of 0 or less
            ' are left out.
            arrL.Sort()
            For i = 0 To arrL.Count - 1
                L = arrL.Item(i)
                If L.ID > 0 Then cmbGamesLeague.Items.Add(L.TextA)
            Next
            cmbGamesLeague.SelectedIndex = 0

            LoadGameCntrls()
        End If
        Cursor = Cursors.Default
    End Sub
    Private Sub btnGamesClear_Click(sender As Object, e As System.EventArgs) Handles btnGamesClear.Click
        LoadGameCntrls()
    End Sub
    ''' <summary>
    ''' Rebuilds all ten game rows from the current filters. It fills the home and visitor lists
    ''' with the filtered teams, resets the site lists to "HomeTeamSite" plus the matching sites,
    ''' and sets each time to the default game time. It also replaces Games(1..NSlots) with new
    ''' objects, which is what the Games clear button relies on.
    ''' </summary>
    Public Sub LoadGameCntrls()

        cmbHomeTeam1.Items.Clear()
        cmbHomeTeam2.Items.Clear()
        cmbHomeTeam3.Items.Clear()
        cmbHomeTeam4.Items.Clear()
        cmbHomeTeam5.Items.Clear()
        cmbHomeTeam6.Items.Clear()
        cmbHomeTeam7.Items.Clear()
        cmbHomeTeam8.Items.Clear()
        cmbHomeTeam9.Items.Clear()
        cmbHomeTeam10.Items.Clear()

        cmbVisitor1.Items.Clear()
        cmbVisitor2.Items.Clear()
        cmbVisitor3.Items.Clear()
        cmbVisitor4.Items.Clear()
        cmbVisitor5.Items.Clear()
        cmbVisitor6.Items.Clear()
        cmbVisitor7.Items.Clear()
        cmbVisitor8.Items.Clear()
        cmbVisitor9.Items.Clear()
        cmbVisitor10.Items.Clear()

        Dim i As Integer
        Dim arr As New List(Of clsTeam)
        For Each kvp As DictionaryEntry In clsGlobals.XTeams.oItems
            T = kvp.Value
            arr.Add(T)
        Next
        ' Teams are sorted with clsTeam's comparison, so all twenty team combos show the same
        ' order.
        arr.Sort()
        For i = 0 To arr.Count - 1
            T = arr.Item(i)
            ' And binds tighter than Or. The first group is therefore true when the team ID is
            ' positive and the club filter is "All", or when the team's SchClubName equals the
            ' filter text. The league test must also pass: the filter is "All" or equals T.League.
            If (
                        (T.ID > 0 And cmbGamesSchClub.Text = "All" Or cmbGamesSchClub.Text = T.SchClubName) And
                        (cmbGamesLeague.Text = "All" Or cmbGamesLeague.Text = T.League)) Then

                cmbHomeTeam1.Items.Add(T.TextA)
                cmbHomeTeam2.Items.Add(T.TextA)
                cmbHomeTeam3.Items.Add(T.TextA)
                cmbHomeTeam4.Items.Add(T.TextA)
                cmbHomeTeam5.Items.Add(T.TextA)
                cmbHomeTeam6.Items.Add(T.TextA)
                cmbHomeTeam7.Items.Add(T.TextA)
                cmbHomeTeam8.Items.Add(T.TextA)
                cmbHomeTeam9.Items.Add(T.TextA)
                cmbHomeTeam10.Items.Add(T.TextA)

                cmbVisitor1.Items.Add(T.TextA)
                cmbVisitor2.Items.Add(T.TextA)
                cmbVisitor3.Items.Add(T.TextA)
                cmbVisitor4.Items.Add(T.TextA)
                cmbVisitor5.Items.Add(T.TextA)
                cmbVisitor6.Items.Add(T.TextA)
                cmbVisitor7.Items.Add(T.TextA)
                cmbVisitor8.Items.Add(T.TextA)
                cmbVisitor9.Items.Add(T.TextA)
                cmbVisitor10.Items.Add(T.TextA)
            End If
        Next
        ' Sites are sorted once here and then added to all ten rows.
        Dim arrS As New List(Of clsSite)
        For Each kvp As DictionaryEntry In clsGlobals.XSites.oItems
            Si = kvp.Value
            arrS.Add(Si)
        Next
        arrS.Sort()
        Dim N As Integer
        ' Indexes run 0..NSlots, and only 1–10 are assigned below, so the loops expect NSlots to
        ' be 10 at most. Index 0 stays empty so slot numbers match the control names.
        Dim cmbGS(NSlots) As System.Windows.Forms.ComboBox

        cmbGS(1) = cmbGameSite1
        cmbGS(2) = cmbGameSite2
        cmbGS(3) = cmbGameSite3
        cmbGS(4) = cmbGameSite4
        cmbGS(5) = cmbGameSite5
        cmbGS(6) = cmbGameSite6
        cmbGS(7) = cmbGameSite7
        cmbGS(8) = cmbGameSite8
        cmbGS(9) = cmbGameSite9
        cmbGS(10) = cmbGameSite10
        For i = 1 To NSlots
            cmbGS(i).Items.Clear()
            ' "HomeTeamSite" always sits at index 0 and is the default choice for every row.
            cmbGS(i).Items.Add("HomeTeamSite")
            cmbGS(i).SelectedIndex = 0
        Next
        For i = 0 To arrS.Count - 1
            Si = arrS.Item(i)
            ' A site is offered when its ID is positive and it is either general (SchClubID 0) or
            ' belongs to a club whose name equals the Games club filter. With the filter on "All",
            ' only general sites appear unless a club is actually named "All".
            If (Si.ID > 0 And ((Si.SchClubID = 0) Or (Si.SchClubName = cmbGamesSchClub.Text))) Then
                For N = 1 To NSlots
                    cmbGS(N).Items.Add(Si.GameSite)
                Next
            End If
        Next
        ' Every row's time picker is set from DBPrefs.strGameTime through GetDateTodayAt. Only the
        ' time-of-day part is used later, in QAddGame.
        dtpGameTime1.Value = GetDateTodayAt(DBPrefs.strGameTime)
        dtpGameTime2.Value = GetDateTodayAt(DBPrefs.strGameTime)
        dtpGameTime3.Value = GetDateTodayAt(DBPrefs.strGameTime)
        dtpGameTime4.Value = GetDateTodayAt(DBPrefs.strGameTime)
        dtpGameTime5.Value = GetDateTodayAt(DBPrefs.strGameTime)
        dtpGameTime6.Value = GetDateTodayAt(DBPrefs.strGameTime)
        dtpGameTime7.Value = GetDateTodayAt(DBPrefs.strGameTime)
        dtpGameTime8.Value = GetDateTodayAt(DBPrefs.strGameTime)
        dtpGameTime9.Value = GetDateTodayAt(DBPrefs.strGameTime)
        dtpGameTime10.Value = GetDateTodayAt(DBPrefs.strGameTime)

        For i = 1 To NSlots
            Games(i) = New clsGame
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds one row's site list for the team chosen in cmbHT. It offers general sites and sites
    ''' with the same SchClubID as that team, found by matching the team's text. Unlike
    ''' LoadGameCntrls, it matches on club ID, not club name.
    ''' </summary>
    Public Sub LoadGameSites(ByVal cmbGS As ComboBox, ByVal cmbHT As ComboBox)

        cmbGS.Items.Clear()
        cmbGS.Items.Add("HomeTeamSite")
        cmbGS.SelectedIndex = 0

        Dim arr As New List(Of clsSite)
        For Each kvp As DictionaryEntry In clsGlobals.XSites.oItems
            Si = kvp.Value
            arr.Add(Si)
        Next
        arr.Sort()
        clsGlobals.XTeams.FindItemWithText(cmbHT.Text, T)
        For i = 0 To arr.Count - 1
            Si = arr.Item(i)
            If (Si.ID > 0 And ((Si.SchClubID = 0) Or (Si.SchClubID = T.SchClubID))) Then
                cmbGS.Items.Add(Si.GameSite)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Saves the Games page. Only rows whose home and visitor IDs are both positive are considered.
    ''' A row whose TextA already exists in the database is reported and skipped, and only inserts
    ''' that return True are counted.
    ''' </summary>
    Private Sub btnGamesAdd_Click(sender As Object, e As System.EventArgs) Handles btnGamesAdd.Click
        ' This must run first. It copies the ten rows into Games(1..NSlots), and QAddGame sets the
        ' team IDs that decide which rows are saved.
        GameStorePage()

        Dim GamesAdded As Integer
        For i = 1 To NSlots
            G = Games(i)
            If G IsNot Nothing And G.Home_ID > 0 And G.Visitor_ID > 0 Then
                If G.ExistsInDBText(G.TextA, False) Then
                    System.Windows.Forms.MessageBox.Show(G.TextA & " is already in the database.")
                Else
                    If G.AddtoDB(False, True) Then GamesAdded += 1
                End If
            End If
        Next
        ' Tab 5 on the main list form is its games list, which is refreshed so the new games show
        ' up.
        clsGlobals.frmAll2.TC.SelectTab(5)
        clsGlobals.frmMain.RefreshFrmAll2(False)
        MyBase.Show()
        System.Windows.Forms.MessageBox.Show(GamesAdded.ToString & " Games added to database.")
    End Sub
    Public Sub GameStorePage()

        QAddGame(1, cmbHomeTeam1.Text, cmbVisitor1.Text, dtpGameDate1, dtpGameTime1, cmbGameSite1.Text)
        QAddGame(2, cmbHomeTeam2.Text, cmbVisitor2.Text, dtpGameDate2, dtpGameTime2, cmbGameSite2.Text)
        QAddGame(3, cmbHomeTeam3.Text, cmbVisitor3.Text, dtpGameDate3, dtpGameTime3, cmbGameSite3.Text)
        QAddGame(4, cmbHomeTeam4.Text, cmbVisitor4.Text, dtpGameDate4, dtpGameTime4, cmbGameSite4.Text)
        QAddGame(5, cmbHomeTeam5.Text, cmbVisitor5.Text, dtpGameDate5, dtpGameTime5, cmbGameSite5.Text)
        QAddGame(6, cmbHomeTeam6.Text, cmbVisitor6.Text, dtpGameDate6, dtpGameTime6, cmbGameSite6.Text)
        QAddGame(7, cmbHomeTeam7.Text, cmbVisitor7.Text, dtpGameDate7, dtpGameTime7, cmbGameSite7.Text)
        QAddGame(8, cmbHomeTeam8.Text, cmbVisitor8.Text, dtpGameDate8, dtpGameTime8, cmbGameSite8.Text)
        QAddGame(9, cmbHomeTeam9.Text, cmbVisitor9.Text, dtpGameDate9, dtpGameTime9, cmbGameSite9.Text)
        QAddGame(10, cmbHomeTeam10.Text, cmbVisitor10.Text, dtpGameDate10, dtpGameTime10, cmbGameSite10.Text)
    End Sub
    ''' <summary>
    ''' Fills game slot N from one row. If either team name is blank, the method returns before
    ''' touching the slot. Team and site names are turned into IDs by matching their text in the
    ''' loaded collections.
    ''' </summary>
    Public Sub QAddGame(ByVal N As Integer, ByVal HT As String, ByVal VT As String, ByVal GDate As System.Windows.Forms.DateTimePicker, ByVal GTime As System.Windows.Forms.DateTimePicker, ByVal GameSite As String)
        Dim n1 As Integer = N
        Dim ht1 As clsTeam
        Dim vt1 As clsTeam

        If HT.Length = 0 Or VT.Length = 0 Then Exit Sub

        G = Games(n1)

        clsGlobals.XTeams.FindItemWithText(HT, ht1)
        clsGlobals.XTeams.FindItemWithText(VT, vt1)

        ' Equal names stop this row with a message such as "In Game 3 HomeTeam and Visitors are
        ' the same." No IDs are set for that row.
        If HT = VT Then
            System.Windows.Forms.MessageBox.Show("In Game " & N.ToString() & " HomeTeam and Visitors are the same.  Game was not added.")
            Return
        End If

        clsGlobals.G.Home_ID = ht1.ID
        clsGlobals.G.Visitor_ID = vt1.ID

        ' The site is looked up by its displayed text. The "HomeTeamSite" choice goes through the
        ' same lookup, and Site_ID takes whatever ID clsGlobals.Si holds afterwards.
        clsGlobals.XSites.FindItemWithText(GameSite, clsGlobals.Si)
        clsGlobals.G.Site_ID = clsGlobals.Si.ID
        ' Takes the day from the date picker and the time-of-day from the time picker. Subtracting
        ' GTime's midnight gives a TimeSpan, for example 19:30, and adding it to the picked date
        ' gives 19:30 on that day.
        clsGlobals.G.GameDate = GDate.Value.Date.Add(GTime.Value - GTime.Value.Date)
    End Sub

    ''' <summary>
    ''' Clicking the Refs tab turns its background light pink.
    ''' </summary>
    Private Sub RefsTab_Click(sender As Object, e As System.EventArgs) Handles RefsTab.Click
        RefsTab.BackColor = System.Drawing.Color.LightPink
    End Sub
End Class
