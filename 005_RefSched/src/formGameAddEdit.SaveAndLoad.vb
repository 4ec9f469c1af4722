Partial Public Class formGameAddEdit
    Inherits System.Windows.Forms.Form

    Public Sub GetHomeVisitorSite(ByRef New_Home_ID As Integer, ByRef New_Visitor_ID As Integer, ByRef New_SchClub_ID As Integer, ByRef New_Site_ID As Integer)
        '****************************************************************************************************
        'Purpose:
        '       This sub finds Home Team, Visitor Team, Org and Site based on what is selected on the screen.
        'Changes:
        '   03/20/17: Add check that Site is for same Org as Home Team or is a general site.
        '             Prior code would assign a site for one org, even if a game for a different org.
        '****************************************************************************************************
        For Each dn As DictionaryEntry In XTeams.oItems
            ' Teams are matched by display text, so with duplicate names the last one enumerated
            ' wins. If nothing matches, the ByRef argument keeps the caller's value (0 from
            ' SaveItem).
            T = DirectCast(dn.Value, clsTeam)
            If T.Text = cmbHomeTeam.Text Then New_Home_ID = T.ItemID
            If T.Text = cmbVisitingTeam.Text Then New_Visitor_ID = T.ItemID
        Next

        T = DirectCast(XTeams.oItems(New_Home_ID), clsTeam)
        S = DirectCast(XSchClubs.oItems(T.SchClubID), clsSchClub)
        New_SchClub_ID = S.ID

        For Each dn As DictionaryEntry In XSites.oItems
            Si = DirectCast(dn.Value, clsSite)
            ' This accepts the same sites LoadGameSites offers: general sites (SchClubID 0) or
            ' sites of the home team's org. If the text matches none, New_Site_ID keeps the
            ' caller's value.
            If Si.GameSite = cmbGameSite.Text And (Si.SchClubID = 0 Or Si.SchClubID = New_SchClub_ID) Then
                New_Site_ID = Si.ItemID
            End If
        Next

    End Sub

    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        'Called by fMain.SaveAllData; and cmdSave_Click (to save), and CmdAddNew_Click (to first save previous item).
        Dim bSaved As Boolean
        Dim bAssChanged As Boolean 'Refs Assigned to Game: Essential Change
        Dim Home_ID As Integer = 0
        Dim Visitor_ID As Integer = 0
        Dim SchClub_ID As Integer = 0
        Dim Site_ID As Integer = 0
        Dim bEmailed As Boolean = False

        Dim RefsRemoved() As Integer = New Integer(6) {}
        Dim RefRemoved As Integer = 0
        Dim bRefRemoved As Boolean = False

        Dim NumRefsAss As Integer = 0

        If cmdSave.Text = "Add" Then
            curItem = New clsGame
        End If

        'Updated G to reference curItem. New/Changed items are added/saved on exit from screen
        G = DirectCast(curItem, clsGame)

        '***** Get home and visitor teams IDs and SchClubID, if no errors 
        GetHomeVisitorSite(Home_ID, Visitor_ID, SchClub_ID, Site_ID)

        ' cmbNumberRefs must hold a whole number, or CInt throws before anything is saved.
        NumRefsAss = CInt(cmbNumberRefs.Text)

        If chkAutomaticallyNotifyRefs.Checked = True Then

            '   Possible Essential Change - if the game details or the assigned referees change
            If G.Home_ID <> Home_ID Or G.Visitor_ID <> Visitor_ID Or G.GameDate <> dtGameDateTime Or
                    G.Status <> cmbStatus.Text Or G.NumberRefs <> CInt(NumRefsAss) Or G.GameSite.Trim <> cmbGameSite.Text.Trim Then
                bEssentialChange = True
            End If

            'Clear any remaining original Refs
            For i = G.NumberRefs + 1 To 6
                G.AssRefs(i) = 0
            Next
            'Clear any remaining New Refs
            For i = NumRefsAss + 1 To 6
                AssRefs(i) = 0
            Next

            For i = 1 To 6
                If G.AssRefs(i) <> AssRefs(i) Then
                    bRefRemoved = True

                    '*** First make sure the old Assigned Refs are not just sliding, not really being removed

                    For J = 1 To G.NumberRefs
                        ' A ref that only moved slots is not collected. For example, old refs
                        ' {5,12} and new {12,5}: slot 1 differs, but 5 is still among the new
                        ' slots, so nothing is collected.
                        If G.AssRefs(i) = 0 Or G.AssRefs(i) = AssRefs(J) Then bRefRemoved = False
                    Next
                    If bRefRemoved Then
                        RefRemoved += 1
                        ' RefsRemoved has indexes 0 to 6, and at most six slots can differ, so
                        ' RefRemoved stays within 1 to 6.
                        RefsRemoved(RefRemoved) = G.AssRefs(i)
                    End If

                    ' Any slot difference counts as an essential change, even a pure reorder that
                    ' collected nothing above.
                    bEssentialChange = True
                End If
            Next

            'Inform removed Refs about game
            For i = 1 To RefRemoved

                ' The list is cleared for each ref, so each collected ref gets a separate mail.
                ' IDs not found in XRefs are skipped.
                RefsToMail.Clear()
                If XRefs.FindItemWithID(RefsRemoved(i), R) Then
                    RefsToMail.Add(R)
                    If RefsToMail.Count > 0 Then
                        fMain.EmailRefGame(RefsToMail, G, 3)
                    End If
                End If
            Next
        End If

        '   Possible Text Change - if the teams or game date/time changes
        If G.Home_ID <> Home_ID Or G.Visitor_ID <> Visitor_ID Or G.GameDate <> dtGameDateTime Then
            ' Only teams and date/time set this flag; status, site or ref changes do not.
            bTextChanged = True
        End If
        '   Essential or Text Changes
        'Get current screen values.
        'http://www.vbforums.com/showthread.php?381340-Difference-between-DateTime-Date-and-Time
        G.Home_ID = Home_ID
        ' The change checks above read G's old values, so they must run before these assignments
        ' overwrite them; moving them below would report no change.
        G.Visitor_ID = Visitor_ID
        G.GameDate = dtGameDateTime
        G.NumberRefs = CInt(NumRefsAss)
        G.Status = cmbStatus.Text
        G.Site_ID = Site_ID
        G.Score = txtScore.Text
        ' Compared before G.Winner is overwritten below, and only flagged when the functions combo
        ' is at index 1.
        If G.Winner <> cmbWinner.SelectedValue And frmAll2.cmbFunctionsTeams.SelectedIndex = 1 Then
            blnTeamsChanged = True
        End If
        G.Winner = CStr(cmbWinner.SelectedValue)
        ' Apostrophes are dropped, so "O'Neil's call" is stored as "ONeils call".
        G.Comments = txtComments.Text.Replace("'", "")
        G.GameType = ddlGameType.Text
        'Get Ref screen values.
        GetScreenRefInfo()
        'Add values to the Item being saved.
        For i = 1 To 6
            ' GetScreenRefInfo must run first, because it refills these form-level arrays from the
            ' controls; before it runs, they may hold values from LoadItem.
            G.AssRefs(i) = AssRefs(i)
            G.NotfRefs(i) = NotfRefs(i)
            G.ConfRefs(i) = ConfRefs(i)
            G.RemdRefs(i) = RemdRefs(i)
            G.PaidRefs(i) = PaidRefs(i)
            G.Pay(i) = Pay(i)
        Next

        ' The button text comes from LoadItem: "Add" for a game with ItemID 0, "Save" otherwise.
        If cmdSave.Text = "Save" Then

            '****************************************************
            '*** Saving an existing item (on user command)
            G.SavetoDB()
            XAsss.UpdateGameAssignments(G)
            bSaved = True

            SB.Panels(0).Text = G.Text & " saved."
            MessageBox.Show(G.Text & " saved.", "Game Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If bEssentialChange And chkAutomaticallyNotifyRefs.Checked = True Then
                bEmailed = EmailRefs(2)
            End If
        Else

            '**************************************************
            '*** Adding a new item (on user command)
            If bLimitedVersion = False Or XGames.oItems.Count <= XGames.LimMax Then
                G.AddtoDB(False, True)
                XGames.oAdd(G)
                XAsss.UpdateGameAssignments(G)
                bSaved = True
                curItem = DirectCast(XGames.oItems(0), clsGame)
                SB.Panels(0).Text = G.Text & " added."
                MessageBox.Show(G.Text & " added.", "Game Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If chkAutomaticallyNotifyRefs.Checked = True Then
                    bEmailed = EmailRefs(1)
                End If
            Else
                If bLimitedVersion = True Then MessageBox.Show("Maximum Games allowed in the Limited version: " & XGames.LimMax.ToString, "Limited Version Maximum Games Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' After a successful mail, all six notified flags are set, including hidden slots, and the
        ' game is written a second time.
        If bEmailed Then
            For i = 1 To 6
                G.NotfRefs(i) = bEmailed
            Next
            G.SavetoDB()
        End If

        blnGamesChanged = True
        blnAsssChanged = True

        frmAll2.InitItemsTables()

        ' The reload changes curItem and the screen, so nothing after this should rely on the game
        ' just saved being shown.
        LoadItems() 'Always go back to first Entry
        Return bSaved

    End Function

    Public Sub SetScreenRefs()
        'Set Ref Names, Selected Index, Notf, Conf, Paid, pay values
        Dim sRef(6) As String

        'Get Ref name for each AssRef
        For i = 1 To 6
            sRef(i) = ""
        Next

        ' Only slots up to NumberRefs get a name; the rest stay empty and are not touched in the
        ' combo loop below.
        For i = 1 To NumberRefs
            If AssRefs(i) > 0 Then
                If XRefs.oItems.Contains(AssRefs(i)) Then
                    R = DirectCast(XRefs.oItems(AssRefs(i)), clsRef)
                    If Not R Is Nothing Then
                        sRef(i) = R.Text
                    End If
                End If
            End If
        Next

        For i = 1 To NumberRefs
            Select Case i
                Case 1
                    cmb = cmbRef1
                Case 2
                    cmb = cmbRef2
                Case 3
                    cmb = cmbRef3
                Case 4
                    cmb = cmbRef4
                Case 5
                    cmb = cmbRef5
                Case 6
                    cmb = cmbRef6
            End Select
            If sRef(i).Length > 0 Then
                ' A ref filtered out of the list (not available or not in class) is appended, so
                ' an existing assignment still shows rather than being lost.
                If Not cmb.Items.Contains(sRef(i)) Then
                    cmb.Items.Add(sRef(i))
                    cmb.SelectedIndex = cmb.Items.Count - 1
                    ' The notice is shown at most once per game; the flag is reset in LoadItem
                    ' only when a different game is loaded.
                    If bUnAvailRefAssignedInformed = False Then
                        'Don't tell user again for this item; and tell user which ref is not available. Assigned refs at the available refs are first...
                        If SelClass = "All" Then
                            MessageBox.Show("Ref: " & sRef(i) & " is not available for Game, but is assigned.", sRef(i) & " not available for Game.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf chkAvailRefs.Checked = False Then
                            MessageBox.Show("Ref: " & sRef(i) & " is not in selected Class, but is assigned.", sRef(i) & " not in Class.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("Ref: " & sRef(i) & " is not available for Game or not in Class, but is assigned.", sRef(i) & " not available for Game or not in Class.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                    If i = NumberRefs Then bUnAvailRefAssignedInformed = True
                End If
                cmb.Text = sRef(i)
            Else
                If cmb.Items.Count > 0 Then
                    cmb.SelectedIndex = 0
                End If
            End If
            GetDistTime(cmb)
            ' Index 0 means no ref chosen, so that slot's notified, confirmed, reminded and paid
            ' flags are cleared before the check boxes are set.
            If cmb.SelectedIndex = 0 Then
                NotfRefs(i) = False
                ConfRefs(i) = False
                RemdRefs(i) = False
                PaidRefs(i) = False
            End If
        Next
        ' All six sets of check boxes are written, including slots hidden by SetRefsVisible.
        chkNRef1.Checked = NotfRefs(1)
        chkNRef2.Checked = NotfRefs(2)
        chkNRef3.Checked = NotfRefs(3)
        chkNRef4.Checked = NotfRefs(4)
        chkNRef5.Checked = NotfRefs(5)
        chkNRef6.Checked = NotfRefs(6)

        chkCRef1.Checked = ConfRefs(1)
        chkCRef2.Checked = ConfRefs(2)
        chkCRef3.Checked = ConfRefs(3)
        chkCRef4.Checked = ConfRefs(4)
        chkCRef5.Checked = ConfRefs(5)
        chkCRef6.Checked = ConfRefs(6)
        chkPRef1.Checked = PaidRefs(1)
        chkPRef2.Checked = PaidRefs(2)
        chkPRef3.Checked = PaidRefs(3)
        chkPRef4.Checked = PaidRefs(4)
        chkPRef5.Checked = PaidRefs(5)
        chkPRef6.Checked = PaidRefs(6)

        chkRRef1.Checked = RemdRefs(1)
        chkRRef2.Checked = RemdRefs(2)
        chkRRef3.Checked = RemdRefs(3)
        chkRRef4.Checked = RemdRefs(4)
        chkRRef5.Checked = RemdRefs(5)
        chkRRef6.Checked = RemdRefs(6)

        txtPay1.Text = FormatPay(Pay(1))
        txtPay2.Text = FormatPay(Pay(2))
        txtPay3.Text = FormatPay(Pay(3))
        txtPay4.Text = FormatPay(Pay(4))
        txtPay5.Text = FormatPay(Pay(5))
        txtPay6.Text = FormatPay(Pay(6))

    End Sub
    Public Sub GetScreenRefInfo()
        'Gets AssRefs, Notf, Conf, Paid, pay values
        Try

            NumberRefs = CInt(cmbNumberRefs.Text)
            'Clear the Assigned Refs
            For i = 1 To 6
                AssRefs(i) = 0
            Next
            'Go through assigned items in turn; getting the Ref Name and matching that to the Ref id 
            For Each dn As DictionaryEntry In XRefs.oItems
                R = DirectCast(dn.Value, clsRef)
                If R.Text = cmbRef1.Text Then AssRefs(1) = R.ItemID
                If R.Text = cmbRef2.Text Then AssRefs(2) = R.ItemID
                If R.Text = cmbRef3.Text Then AssRefs(3) = R.ItemID
                If R.Text = cmbRef4.Text Then AssRefs(4) = R.ItemID
                If R.Text = cmbRef5.Text Then AssRefs(5) = R.ItemID
                If R.Text = cmbRef6.Text Then AssRefs(6) = R.ItemID
            Next

            'Unselected Refs Reset
            For i = NumberRefs + 1 To 6
                AssRefs(i) = 0
            Next
            NotfRefs(1) = chkNRef1.Checked
            NotfRefs(2) = chkNRef2.Checked
            NotfRefs(3) = chkNRef3.Checked
            NotfRefs(4) = chkNRef4.Checked
            NotfRefs(5) = chkNRef5.Checked
            NotfRefs(6) = chkNRef6.Checked
            ConfRefs(1) = chkCRef1.Checked
            ConfRefs(2) = chkCRef2.Checked
            ConfRefs(3) = chkCRef3.Checked
            ConfRefs(4) = chkCRef4.Checked
            ConfRefs(5) = chkCRef5.Checked
            ConfRefs(6) = chkCRef6.Checked
            PaidRefs(1) = chkPRef1.Checked
            PaidRefs(2) = chkPRef2.Checked
            PaidRefs(3) = chkPRef3.Checked
            PaidRefs(4) = chkPRef4.Checked
            PaidRefs(5) = chkPRef5.Checked
            PaidRefs(6) = chkPRef6.Checked
            RemdRefs(1) = chkRRef1.Checked
            RemdRefs(2) = chkRRef2.Checked
            RemdRefs(3) = chkRRef3.Checked
            RemdRefs(4) = chkRRef4.Checked
            RemdRefs(5) = chkRRef5.Checked
            RemdRefs(6) = chkRRef6.Checked
            ' CDbl throws on an empty or non-numeric box. The Catch then leaves this and later Pay
            ' entries at their old values, while the flags above are already updated. For example,
            ' bad text in txtPay3 leaves Pay(3) to Pay(6) unchanged.
            Pay(1) = CDbl(txtPay1.Text)
            Pay(2) = CDbl(txtPay2.Text)
            Pay(3) = CDbl(txtPay3.Text)
            Pay(4) = CDbl(txtPay4.Text)
            Pay(5) = CDbl(txtPay5.Text)
            Pay(6) = CDbl(txtPay6.Text)
        Catch ex As Exception
            ' The only sign of failure is this message; callers such as SaveItem go on and save
            ' whatever the arrays hold.
            MessageBox.Show("Problem getting Ref Info in: GetScreenRefInfo.")
        End Try

    End Sub
    Public Sub SetRefsVisible()
        'Called by LoadItems() - just makes controls invisible; disabled if not visible
        Dim bVis As Boolean = False
        'Controls on form
        NumberRefs = CInt(cmbNumberRefs.Text)

        For i As Integer = 1 To 6
            bVis = True
            ' Slots above the selected count are hidden; e.g. with 3 refs, slots 4 to 6 are
            ' hidden.
            If i > NumberRefs Then bVis = False
            Select Case i
                Case 1
                    cmbRef1.Visible = bVis
                    lblRef1.Visible = bVis
                    btnEMR1.Visible = bVis
                    chkNRef1.Visible = bVis
                    chkCRef1.Visible = bVis
                    chkPRef1.Visible = bVis
                    chkRRef1.Visible = bVis
                    txtPay1.Visible = bVis
                Case 2
                    cmbRef2.Visible = bVis
                    lblRef2.Visible = bVis
                    btnEMR2.Visible = bVis
                    chkNRef2.Visible = bVis
                    chkCRef2.Visible = bVis
                    chkPRef2.Visible = bVis
                    chkRRef2.Visible = bVis
                    txtPay2.Visible = bVis
                Case 3
                    cmbRef3.Visible = bVis
                    lblRef3.Visible = bVis
                    btnEMR3.Visible = bVis
                    chkNRef3.Visible = bVis
                    chkCRef3.Visible = bVis
                    chkPRef3.Visible = bVis
                    chkRRef3.Visible = bVis
                    txtPay3.Visible = bVis
                Case 4
                    cmbRef4.Visible = bVis
                    lblRef4.Visible = bVis
                    btnEMR4.Visible = bVis
                    chkNRef4.Visible = bVis
                    chkCRef4.Visible = bVis
                    chkPRef4.Visible = bVis
                    chkRRef4.Visible = bVis
                    txtPay4.Visible = bVis
                Case 5
                    cmbRef5.Visible = bVis
                    lblRef5.Visible = bVis
                    btnEMR5.Visible = bVis
                    chkNRef5.Visible = bVis
                    chkCRef5.Visible = bVis
                    chkPRef5.Visible = bVis
                    chkRRef5.Visible = bVis
                    txtPay5.Visible = bVis
                Case 6
                    cmbRef6.Visible = bVis
                    lblRef6.Visible = bVis
                    btnEMR6.Visible = bVis
                    chkNRef6.Visible = bVis
                    chkCRef6.Visible = bVis
                    chkPRef6.Visible = bVis
                    chkRRef6.Visible = bVis
                    txtPay6.Visible = bVis
            End Select
        Next
    End Sub
    Public Sub LoadGameSites(ByRef T As clsTeam)
        'Sub sets content of GameSite ComboBox.
        'Used when initially loading a game (LoadItem), and 
        'when updating the site combo based on selected home team (cmbHomeTeam_SelectedValueChanged)
        'Fields: T.Text
        cmbGameSite.Items.Clear()
        ' This fixed first entry has no site record, so choosing it leaves Site_ID at 0 in
        ' GetHomeVisitorSite.
        cmbGameSite.Items.Add("HomeTeamSite")  'Assume all Home Teams have own fields.
        'Add general sites
        For Each dn As DictionaryEntry In XSites.oItems
            Si = DirectCast(dn.Value, clsSite)
            ' ID 0 entries are skipped. General sites are listed first, then the home org's own
            ' sites.
            If Si.ID > 0 And Si.SchClubID = 0 Then
                cmbGameSite.Items.Add(Si.GameSite)
            End If
        Next
        If Not T Is Nothing Then
            S = DirectCast(XSchClubs.oItems(T.SchClubID), clsSchClub)
            If Not S Is Nothing Then
                'Add sites for the Home Team Org.
                For Each dn As DictionaryEntry In XSites.oItems
                    Si = DirectCast(dn.Value, clsSite)
                    If Si.ID > 0 And Si.SchClubID = S.ID Then
                        cmbGameSite.Items.Add(Si.GameSite)
                    End If
                Next
            End If
        End If
    End Sub
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        'Puts Text on screeen for one clsGame item
        'Called by LoadItems() [of this form).

        Try
            'Have to set this when loading a new Item to get around combo box events behavior.
            If bLoaded Then bGameLoaded = False

            'These two controls should default to nothing so that Org and Team filters are turned off when form loaded.
            'But if user has picked one, keep it selected when moving between games within the form...
            If cmbItems.SelectedIndex > 0 Then
                ' Resetting the filters to index 0 lets this game's teams appear in the team
                ' combos, whatever filter was chosen for the last game.
                If cmbTeamType.SelectedIndex > 0 Then cmbTeamType.SelectedIndex = 0
                If cmbOrg.SelectedIndex > 0 Then cmbOrg.SelectedIndex = 0
            End If

            XGames.FindItemWithText(Name, G)
            'Get Home/Visitor Team name.
            Dim sHome As String = "" 'Home Team Name
            Dim sVisitor As String = ""   'Visiting Team Name
            ' HT and VT start as blank teams so the SchClubID and League comparisons below have an
            ' object even when an ID is not found.
            Dim HT As New clsTeam
            Dim VT As New clsTeam
            chkNAll.Checked = False
            chkCAll.Checked = False
            chkRAll.Checked = False
            chkPAll.Checked = False

            If G.Home_ID > 0 Or G.Visitor_ID > 0 Then
                For Each dn As DictionaryEntry In XTeams.oItems
                    T = DirectCast(dn.Value, clsTeam)
                    If T.ItemID > 0 Then
                        If T.ItemID = G.Home_ID Then
                            sHome = T.Text
                            HT = T
                        End If
                        If T.ItemID = G.Visitor_ID Then
                            sVisitor = T.Text
                            VT = T
                        End If
                    End If
                Next
            End If
            LoadGameSites(HT)
            If Len(sHome) Then 'team name has at least one character
                cmbHomeTeam.Text = sHome
            Else
                If cmbHomeTeam.Items.Count > 0 Then cmbHomeTeam.SelectedIndex = 0
            End If
            If Len(sVisitor) Then
                cmbVisitingTeam.Text = sVisitor
            Else
                If cmbVisitingTeam.Items.Count > 0 Then cmbVisitingTeam.SelectedIndex = 0
            End If
            ' The same DateTime feeds both pickers, and dtGameDateTime keeps the combined value
            ' that SaveItem compares against G.GameDate.
            dtpGameDate.Value = G.GameDate
            dtpGameTime.Value = G.GameDate
            dtGameDateTime = G.GameDate
            cmbNumberRefs.Text = CStr(G.NumberRefs)
            cmbStatus.Text = G.Status

            If cmbGameSite.Items.Count > 0 Then
                If cmbGameSite.Items.Contains(G.GameSite) Then
                    cmbGameSite.Text = G.GameSite
                Else
                    If cmbGameSite.Items.Count > 0 Then cmbGameSite.SelectedIndex = 0
                End If
            End If


            txtScore.Text = G.Score
            cmbWinner.SelectedValue = G.Winner
            txtComments.Text = G.Comments
            ddlGameType.Text = G.GameType
            ' Slot 1 takes G.HRFee and slots 2 to 6 take G.RefFee. Pay is then filled from G.Pay
            ' below.
            txtPay1.Text = FormatPay(G.HRFee)
            txtPay2.Text = FormatPay(G.RefFee)
            txtPay3.Text = FormatPay(G.RefFee)
            txtPay4.Text = FormatPay(G.RefFee)
            txtPay5.Text = FormatPay(G.RefFee)
            txtPay6.Text = FormatPay(G.RefFee)

            'Reset if new game loaded
            If curItem Is Nothing OrElse curItem.ID <> G.ID Then
                ' This must run before curItem is set to G, since it compares against the item
                ' shown before.
                bUnAvailRefAssignedInformed = False
            End If

            'Screen RefInfo
            For i = 1 To 6
                AssRefs(i) = G.AssRefs(i)
                NotfRefs(i) = G.NotfRefs(i)
                ConfRefs(i) = G.ConfRefs(i)
                RemdRefs(i) = G.RemdRefs(i)
                PaidRefs(i) = G.PaidRefs(i)
                Pay(i) = G.Pay(i)
            Next

            'track current item
            curItem = G
            LoadRefs()

            'Turn filters back on...
            cmbTeamType.Enabled = True
            cmbOrg.Enabled = True

            ' ItemID 0 marks an unsaved game; the button text set here picks SaveItem's Add or
            ' Save branch.
            If G.ItemID = 0 Then
                cmdSave.Text = "Add"
                ToolTip1.SetToolTip(cmdSave, "Add this Game")
                SB.Panels(0).Text = "Add " & curItem.Text
            Else
                cmdSave.Text = "Save"
                ToolTip1.SetToolTip(cmdSave, "Save this Game")
                ' For example, selected index 3 of 11 entries shows "(3/10)".
                SB.Panels(0).Text = "Edit " & curItem.Text & " (" & cmbItems.SelectedIndex & "/" & cmbItems.Items.Count - 1 & ")"

                'If game matches with current filter, set it so;
                'otherwise, turn filter off.
                If HT.SchClubID = VT.SchClubID Then
                    ' The org filter is kept only when both teams share an org; otherwise it is
                    ' disabled, and likewise for league below.
                    cmbOrg.Text = HT.SchClubName
                    cmbHomeTeam.Text = HT.Text
                    cmbVisitingTeam.Text = VT.Text
                Else
                    cmbOrg.Enabled = False
                End If
                If HT.League = VT.League Then
                    cmbTeamType.Text = HT.League
                    cmbHomeTeam.Text = HT.Text
                    cmbVisitingTeam.Text = VT.Text
                Else
                    cmbTeamType.Enabled = False
                End If
            End If
            ' If an exception occurs before this line, bGameLoaded stays False.
            If bLoaded Then bGameLoaded = True
        Catch ex As Exception
            MessageBox.Show("LoadItem Exception: " & ex.Message)
        End Try

    End Sub

End Class
