' Drives the game add/edit form: it fills the selection lists, reacts to team, date, time,
' ref-count and ref-slot changes, sends assignment emails, and checks a game before saving.
' Picking a home or visiting team resolves its ID by matching display text in XTeams, checks the
' team's schedule, and for the home team reloads game sites and league default fees. Date, time
' and ref-count changes reload the ref lists, and ref changes recheck availability and travel
' distance and time. Many form-level fields (T, S, G, R, cmb, NumberRefs, dtGameDateTime and the
' bLoaded, bGameLoaded and bRefsLoaded flags) are shared by these handlers, so each handler
' overwrites what the last one left. ChkSave builds a candidate game from the screen and gathers
' every problem into one message, keeping hard failures apart from warnings.
Partial Public Class formGameAddEdit
    Inherits System.Windows.Forms.Form
    Implements BaseItemAddEditForm

    Private Sub formGameAddEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    ''' <summary>
    ''' Sets bLoaded first, which lets the date and time ValueChanged handlers run after this point.
    ''' The notify checkbox starts checked only when the database preference to send assignment
    ''' emails is on and the program preference that turns all auto-email off is not set.
    ''' </summary>
    Private Sub GameAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bLoaded = True
        chkAutomaticallyNotifyRefs.Checked = (DBPrefs.bSendAssignmentEmails And Not Pref.bAutoEmailAllOff)
        chkAvailRefs.Checked = DBPrefs.bAvailableRefsOnly
        Dim Row As DataRow
        Dim Tab4 As DataTable
        cmbRefClass.Items.Clear()
        cmbRefClass.Items.Add("All")
        ' Distinct ref classes are read in sorted order, and blank classes are skipped, so the
        ' list holds "All" and then each non-empty class once.
        Tab4 = Dbo.GetTab("Select Distinct Class from RS_Refs Order by Class", "Classes")
        For Each Row In Tab4.Rows
            If Row.Item(0).ToString.Length > 0 Then
                cmbRefClass.Items.Add(Row.Item(0).ToString)
            End If
        Next
        ' Selects the "All" entry, which was added before the database classes.
        cmbRefClass.SelectedIndex = 0

        ' Both flags start False, so choosing a home team while they stay False overwrites the pay
        ' boxes with the league defaults.
        bDefHRFeeChg = False
        bDefRefFeeChg = False
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        AskSave(False)
    End Sub
    Private Sub cmbGames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        LoadItem(cmbItems.SelectedItem)
        ' Cleared after LoadItem so the newly loaded game starts with no essential change
        ' recorded.
        bEssentialChange = False
    End Sub
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub

    Private Sub GameAddEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Position()
    End Sub
   
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub
    ''' <summary>
    ''' The home team is found by comparing display text, so the first team in XTeams whose Text
    ''' equals the combo text wins, and its school/club is kept in S.
    ''' </summary>
    Private Sub cmbHomeTeam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHomeTeam.SelectedIndexChanged
        Dim bFound As Boolean
        Dim item As DictionaryEntry

        bFound = False
        ' Does nothing until bGameLoaded is set, so filling the combo while a game is loading does
        ' not trigger site, fee or availability work.
        If bGameLoaded Then
            For Each item In XTeams.oItems
                T = item.Value
                If T.Text = cmbHomeTeam.Text Then
                    bFound = True
                    Home_ID = T.ItemID
                    S = XSchClubs.oItems(T.SchClubID)
                    Exit For
                End If
            Next
            cmbGameSite.Items.Clear()
            If bFound Then
                LoadGameSites(T)
                If cmbGameSite.Items.Count > 0 Then
                    ' IndexOf returns -1 when no "HomeTeamSite" entry exists, and setting
                    ' SelectedIndex to -1 leaves no site selected.
                    cmbGameSite.SelectedIndex = cmbGameSite.Items.IndexOf("HomeTeamSite")
                End If

                ' Takes the calendar date from the date picker and the time of day from the time
                ' picker. For example, a time value of 6:30 PM minus its own midnight gives an
                ' 18h30m span, which is added to midnight of the game date.
                dtGameDateTime = dtpGameDate.Value.Date.Add((dtpGameTime.Value) - (dtpGameTime.Value).Date)
                CheckIfTeamAvailable(T.ItemID, T.Text, dtGameDateTime)

                ' League default fees are applied only when the preference is on and the team's
                ' league is found: Ref1Fee goes to slot 1 and Ref2Fee to slots 2 through 6. Each
                ' group is skipped once its "changed" flag is True, so user edits are kept.
                If DBPrefs.bUseLeagueDefRefFees Then
                    If XLeagues.FindItemWithText(T.League, L) Then
                        If Not bDefHRFeeChg Then
                            txtPay1.Text = FormatPay(L.Ref1Fee)
                        End If
                        If Not bDefRefFeeChg Then
                            txtPay2.Text = FormatPay(L.Ref2Fee)
                            txtPay3.Text = FormatPay(L.Ref2Fee)
                            txtPay4.Text = FormatPay(L.Ref2Fee)
                            txtPay5.Text = FormatPay(L.Ref2Fee)
                            txtPay6.Text = FormatPay(L.Ref2Fee)
                        End If
                    End If
                End If
            End If

            ' When the game has no stored site and the selected team differs from the game's
            ' stored home team, the distance/time destination is marked changed before every ref's
            ' distance and time is recomputed.
            If G.Site_ID = 0 And (T.ID <> G.Home_ID) Then
                G.bDistTimeDestChgd = True
            End If
            GetRefcmbsDistTime()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes distance and time for each shown ref combo, only once bRefsLoaded is True.
    ''' NumberRefs falls back to 6 when cmbNumberRefs is not numeric; a value of "3" limits the loop
    ''' to cmbRef1 through cmbRef3.
    ''' </summary>
    Public Sub GetRefcmbsDistTime()
        If bRefsLoaded Then
            NumberRefs = 6
            If IsNumeric(cmbNumberRefs.Text) Then
                NumberRefs = cmbNumberRefs.Text
            End If

            For i = 1 To NumberRefs
                Select Case i
                    Case Is = 1
                        cmb = cmbRef1
                    Case Is = 2
                        cmb = cmbRef2
                    Case Is = 3
                        cmb = cmbRef3
                    Case Is = 4
                        cmb = cmbRef4
                    Case Is = 5
                        cmb = cmbRef5
                    Case Is = 6
                        cmb = cmbRef6
                End Select
                GetDistTime(cmb)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the home-team handler, but only records Visitor_ID and checks the team's schedule;
    ''' sites and fees depend only on the home team.
    ''' </summary>
    Private Sub cmbVisitingTeam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVisitingTeam.SelectedIndexChanged
        Dim bFound As Boolean
        Dim item As DictionaryEntry

        bFound = False
        If bGameLoaded Then
            For Each item In XTeams.oItems
                T = item.Value
                If T.Text = cmbVisitingTeam.Text Then
                    bFound = True
                    Visitor_ID = T.ItemID
                    Exit For
                End If
            Next
      
            If bFound Then
                dtGameDateTime = dtpGameDate.Value.Date.Add((dtpGameTime.Value) - (dtpGameTime.Value).Date)
                CheckIfTeamAvailable(T.ItemID, T.Text, dtGameDateTime)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hides the form and cancels the close unless the global gClosing flag is set, so the same
    ''' form instance survives and is reused; only a program-wide shutdown lets it really close.
    ''' </summary>
    Private Sub GameAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Hide()
        If Not gClosing Then
            e.Cancel = True
        End If

    End Sub
    Private Sub cmbNumberRefs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNumberRefs.SelectedIndexChanged
        LoadRefs()
    End Sub
    ''' <summary>
    ''' One handler serves all six ref combos and uses sender to tell which slot changed; it runs
    ''' only after the form, the game and the refs have all been loaded.
    ''' </summary>
    Private Sub cmbRef_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cmbRef1.SelectedIndexChanged, cmbRef2.SelectedIndexChanged, cmbRef3.SelectedIndexChanged _
        , cmbRef4.SelectedIndexChanged, cmbRef5.SelectedIndexChanged, cmbRef6.SelectedIndexChanged

        Dim Msg As String = ""
        If bLoaded And bGameLoaded And bRefsLoaded Then
            cmb = sender
            dtGameDateTime = dtpGameDate.Value.Date.Add((dtpGameTime.Value) - (dtpGameTime.Value).Date)
            Dim iRef As Integer = cmb.Name.ToString.Substring(cmb.Name.ToString.Length - 1)

            If IsDate(dtGameDateTime) Then
                ' Called before the availability check; ChkSave likewise calls it just before
                ' reading AssRefs.
                GetScreenRefInfo()
                ' The availability check uses the combo's text as the ref name and fills Msg by
                ' reference. A failure only informs the user and leaves the selection in place.
                If Not CheckIfRefAvailable(sender.text, curItem, dtGameDateTime, Msg) _
                    Then MessageBox.Show(Msg, "Ref not Available", _
                                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Distance and time are recomputed for this slot whether or not the ref was available.
            GetDistTime(cmb)
        End If
    End Sub
    ''' <summary>
    ''' GetDateTime is passed 1 here and 2 from the time picker. Only when it returns True is
    ''' bUnAvailRefAssignedInformed cleared and the ref lists reloaded for the new date.
    ''' </summary>
    Private Sub dtpGameDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpGameDate.ValueChanged

        If bLoaded Then
            If GetDateTime(1) Then
                bUnAvailRefAssignedInformed = False
                LoadRefs()
            End If
        End If
    End Sub
    Private Sub GameAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub
  
    ''' <summary>
    ''' Offers to save only when ChgItem reports a change, then hides rather than closes, matching
    ''' the Closing handler.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If ChgItem() Then
            AskSave(True)
        End If
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Offers to save pending changes before the user can switch games, but only when the list has
    ''' more than one game to switch to.
    ''' </summary>
    Private Sub cmbGames_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        If cmbItems.Items.Count > 1 Then
            If ChgItem() Then
                AskSave(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The team subset is reloaded whenever team type or organisation changes.
    ''' </summary>
    Private Sub cmbTeamType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTeamType.SelectedIndexChanged
        LoadTeamSubSet()
    End Sub
    Private Sub cmbOrg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrg.SelectedIndexChanged
        LoadTeamSubSet()
    End Sub
    Private Sub dtpGameTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpGameTime.ValueChanged
        If bLoaded Then
            If GetDateTime(2) Then
                bUnAvailRefAssignedInformed = False
                LoadRefs()
            End If
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        ' Opens the help file's keyword index at the "Games" entry.
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Games")
    End Sub

    ''' <summary>
    ''' One handler serves the six per-slot email buttons and the "all" button. The lower-cased
    ''' button name picks the slot, for example "btnEMR3" gives slot 3, and btnEMAll sets bMailAll
    ''' instead.
    ''' </summary>
    Private Sub btnEMR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEMR1.Click, btnEMR2.Click, btnEMR3.Click, btnEMR4.Click, btnEMR5.Click, btnEMR6.Click, btnEMAll.Click
        Dim Msg As String = ""
        Dim RefEx As New Collection
        Dim bOK As Boolean = True
        Dim iNumb As Integer = 0
        ' Stops before anything else when no assigner email address is set in the program
        ' preferences.
        If Pref.AssignersEmailAddr.Length = 0 Then
            MessageBox.Show("Program Preferences has no Email Address specified, this is needed to send the email.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        bMailAll = False
        Dim iRef As Integer
        Dim Name As String = CType(sender, Button).Name.ToLower
        Select Case Name
            Case "btnemr1"
                iRef = 1
            Case "btnemr2"
                iRef = 2
            Case "btnemr3"
                iRef = 3
            Case "btnemr4"
                iRef = 4
            Case "btnemr5"
                iRef = 5
            Case "btnemr6"
                iRef = 6
            Case "btnemall"
                bMailAll = True
        End Select

        RefEx.Clear()
        If bMailAll Then
            ' First pass only counts slots whose assigned name matches a known ref with a
            ' non-empty email address. If none match, the user is told and nothing is mailed.
            For iRef = 1 To NumberRefs
                Msg = GetAssignedRefName(iRef)
                If XRefs.FindItemWithText(Msg, R) And R.Email.Length > 0 Then
                    iNumb += 1
                End If

            Next
            If iNumb = 0 Then
                MessageBox.Show("All the Refs for this Game are either unassigned," & vbCrLf + "or the assigned Refs don't have Email Addresses.", "Refs Unassigned or Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                bOK = False
            Else
                ' Second pass collects the refs to mail. GetRefToMail can set bOK to False, which
                ' ends the loop and cancels the send.
                For iRef = 1 To NumberRefs
                    If GetRefToMail(iRef, R, bOK) Then
                        RefEx.Add(R, Nothing, Nothing, Nothing)
                    End If
                    If Not bOK Then Exit For
                Next
            End If
        Else
            If GetRefToMail(iRef, R, bOK) Then
                RefEx.Add(R, Nothing, Nothing, Nothing)
            End If
        End If
        ' An empty collection also cancels the send, for example a single slot whose ref is not
        ' mailable.
        If RefEx.Count = 0 Then
            bOK = False
        End If
        If bOK Then
            ' The dialog is modal and is disposed by Using. The "notified" checkbox is ticked only
            ' when the dialog reports the email was sent: chkNAll for the all button, otherwise
            ' the checkbox for that slot.
            Using frm As New formRefGameEmail
            frm.RefsToMail = RefEx
            frm.G = curItem
            frm.ShowDialog()
            If frm.bEmailSent Then
                If bMailAll Then
                    chkNAll.Checked = True
                    Exit Sub
                End If
                Select Case iRef
                    Case Is = 1 : chkNRef1.Checked = True
                    Case Is = 2 : chkNRef2.Checked = True
                    Case Is = 3 : chkNRef3.Checked = True
                    Case Is = 4 : chkNRef4.Checked = True
                    Case Is = 5 : chkNRef5.Checked = True
                    Case Is = 6 : chkNRef6.Checked = True

                End Select
            End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Loads the items and the lookup lists, then sets up the fixed choices, labels and help.
    ''' </summary>
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        chkAvailRefs.Checked = DBPrefs.bAvailableRefsOnly
        LoadItems()
        LoadOrgLimit()
        LoadTeamType()
        LoadOtherControls()
        Dim Dcs As New ArrayList()
        ' Winner choices are bound through DataSource with Desc shown and Code stored, so the
        ' saved value is one of N, H, V, T or U; index 0 makes "Not Played Yet" the default.
        Dcs.Add(New DescCode("Not Played Yet", "N"))
        Dcs.Add(New DescCode("Home", "H"))
        Dcs.Add(New DescCode("Visitors", "V"))
        Dcs.Add(New DescCode("Tie", "T"))
        Dcs.Add(New DescCode("Undecided", "U"))
        cmbWinner.DataSource = Dcs
        cmbWinner.DisplayMember = "Desc"
        cmbWinner.ValueMember = "Code"
        cmbWinner.SelectedIndex = 0


        Position()
        HP.HelpNamespace = HelpFile
        dtpGameDate.CustomFormat = Pref.Display_mmddyy_Date

        ToolTip1.SetToolTip(dtpGameDate, "Set the Date of the Game - " & Pref.Display_mmddyy_Date)
        ' Each slot label comes from DBPrefs.RefTit for that slot number and the default maximum
        ' ref count.
        lblRef1.Text = DBPrefs.RefTit(1, DBPrefs.DefMaxRefs)
        lblRef2.Text = DBPrefs.RefTit(2, DBPrefs.DefMaxRefs)
        lblRef3.Text = DBPrefs.RefTit(3, DBPrefs.DefMaxRefs)
        lblRef4.Text = DBPrefs.RefTit(4, DBPrefs.DefMaxRefs)
        lblRef5.Text = DBPrefs.RefTit(5, DBPrefs.DefMaxRefs)
        lblRef6.Text = DBPrefs.RefTit(6, DBPrefs.DefMaxRefs)

        ddlGameType.Items.Clear()
        ' The leading empty entry lets a game have no game type.
        ddlGameType.Items.Add("")
        ddlGameType.Items.Add("Regular")
        ddlGameType.Items.Add("Season")
        ddlGameType.Items.Add("Scrimmage")
        ddlGameType.Items.Add("Exhibition")
        ddlGameType.Items.Add("Final")
        ddlGameType.Items.Add("Friendly")
        ddlGameType.Items.Add("Inhouse")
        ddlGameType.Items.Add("Playoff")
        ddlGameType.Items.Add("Preseason")
        ddlGameType.Items.Add("Section")


    End Sub
    ''' <summary>
    ''' Returns True when the game may be saved and puts every problem into Msg, one line each. Hard
    ''' failures set the result to False: same teams, teams not assigned, schedule conflicts, site
    ''' conflicts, unassigned or duplicate refs, and non-numeric fees. Ref availability and block
    ''' conflicts only set bNotifyAsk, so the caller can ask rather than refuse. Any exception is
    ''' shown and returns False.
    ''' </summary>
    Public Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean Implements BaseItemAddEditForm.ChkSave
        Dim GNew As clsGame = Nothing
        Dim RIn As New clsRef
        Dim ROut As clsRef
        Dim ARef As ArrayList
        Dim ROthers As ArrayList
        Dim BResp As String = ""
        Dim SPref As clsSchClub
        Try
            bNotifyAsk = False
            Msg = ""
            ' Team IDs are re-resolved from the combo text here instead of trusting the values set
            ' by the change handlers. A name with no match leaves the earlier ID in place.
            For Each KVP As DictionaryEntry In XTeams.oItems
                T = KVP.Value
                If T.Text = cmbHomeTeam.Text Then
                    Home_ID = T.ItemID
                End If
                If T.Text = cmbVisitingTeam.Text Then
                    Visitor_ID = T.ItemID
                End If
            Next
            dtGameDateTime = dtpGameDate.Value.Date.Add((dtpGameTime.Value) - (dtpGameTime.Value).Date)

            ChkSave = True
            ' Identical teams and "None" teams fail only when the bAssignRefs preference is on. A
            ' real team name is always checked for schedule conflicts.
            If Home_ID = Visitor_ID And DBPrefs.bAssignRefs Then
                Msg = "Home Team and Visiting Team are the same." & vbCrLf
                ChkSave = False
                cmbHomeTeam.Focus()
            End If

            If cmbHomeTeam.Text = "None" Then
                If DBPrefs.bAssignRefs Then
                    Msg = Msg & "Home Team is not assigned yet." & vbCrLf
                    ChkSave = False
                    cmbHomeTeam.Focus()
                End If
            ElseIf Not CheckIfTeamAvailable(Home_ID, cmbHomeTeam.Text, dtGameDateTime) Then
                ChkSave = False
                Msg = Msg & "'" & cmbHomeTeam.Text & "' has Schedule conflict." & vbCrLf
            End If
            If cmbVisitingTeam.Text = "None" Then
                If DBPrefs.bAssignRefs Then
                    Msg = Msg & "Visiting Team is not assigned yet." & vbCrLf
                    ChkSave = False
                    cmbVisitingTeam.Focus()
                End If
            ElseIf Not CheckIfTeamAvailable(Visitor_ID, cmbVisitingTeam.Text, dtGameDateTime) Then
                ChkSave = False
                Msg = Msg & "'" & cmbVisitingTeam.Text & "' has Schedule conflict." & vbCrLf
            End If

            G = curItem
            ' A button captioned "Add" means a new game; otherwise the candidate comes from the
            ' current game via CopyGame. Either way it receives the screen's team IDs.
            If cmdSave.Text = "Add" Then
                GNew = New clsGame
            Else
                G.CopyGame(GNew)
            End If
            GNew.Home_ID = Home_ID
            GNew.Visitor_ID = Visitor_ID

            ' The location check runs only with a game date, a non-blank site and the
            ' conflict-flagging preference on.
            If IsDate(dtGameDateTime) And cmbGameSite.Text.Trim.Length > 0 And Pref.bFlagGameLocDateTimeConflicts Then
                For Each KVP As DictionaryEntry In XTeams.oItems
                    T = KVP.Value
                    If T.Text = cmbHomeTeam.Text Then
                        GNew.Home_ID = T.ItemID
                        Exit For
                    End If
                Next
                For Each KVP As DictionaryEntry In XTeams.oItems
                    T = KVP.Value
                    If T.Text = cmbVisitingTeam.Text Then
                        GNew.Visitor_ID = T.ItemID
                        Exit For
                    End If
                Next
                GNew.GameDate = dtGameDateTime
                GNew.Site_ID = 0
                ' The site is the first one whose name matches the combo text and that is either
                ' shared (SchClubID 0) or belongs to the home team's school/club. Site_ID stays 0
                ' when none matches.
                For Each KVP As DictionaryEntry In XSites.oItems
                    Si = KVP.Value
                    T = XTeams.oItems(GNew.Home_ID)
                    S = XSchClubs.oItems(T.SchClubID)
                    If Si.GameSite = cmbGameSite.Text And (Si.SchClubID = 0 Or Si.SchClubID = S.ID) Then
                        GNew.Site_ID = Si.ItemID
                        Exit For
                    End If
                Next
                If Not CheckIfLocationAvailable(GNew) Then
                    Msg = Msg & "GameSite is not available." & vbCrLf
                    ChkSave = False
                End If
            End If

            GetScreenRefInfo()
            ' ARef holds one ref per slot, with an empty ref (ID 0) for a slot whose AssRefs value
            ' is not above zero, so its index always follows slot number.
            ARef = New ArrayList
            RIn = New clsRef
            For J = 1 To NumberRefs
                ROut = New clsRef
                If AssRefs(J) > 0 Then
                    ROut.GetFromDB(AssRefs(J))
                End If
                ARef.Add(ROut)
            Next
            For i = 1 To NumberRefs
                If i > ARef.Count Then
                    If DBPrefs.bAssignRefs Then
                        Msg = Msg & "Ref " & i & " is not assigned yet." & vbCrLf
                        ChkSave = False
                        Exit For
                    Else
                        Exit For
                    End If
                Else
                    ROut = ARef(i - 1)
                End If

                ' An empty slot (ID 0) fails the check only when bAssignRefs is on.
                If ROut.ID = 0 And DBPrefs.bAssignRefs Then
                    Msg = Msg & "Ref " & i & " is not assigned yet." & vbCrLf
                    ChkSave = False
                End If

                ' Each slot is compared only with the slots after it, so a pair is reported once:
                ' the same ref in slots 2 and 5 is reported when i is 2. Empty slots never count
                ' as duplicates.
                For J = i + 1 To Me.NumberRefs
                    If J <= ARef.Count Then
                        R = ARef(J - 1)
                        If ROut.ID = R.ID And R.ID <> 0 Then
                            Msg = Msg & "'" & R.NameFL & "' is assigned more than one Ref slot." & vbCrLf
                            ChkSave = False
                        End If
                    End If
                Next

                If IsDate(dtGameDateTime) Then
                    BResp = ""
                    ' AndAlso skips the availability check for empty slots. An unavailable ref
                    ' adds its message and sets bNotifyAsk, but ChkSave stays True.
                    If ROut.ID > 0 AndAlso Not CheckIfRefAvailable(ROut.TextA, curItem, dtGameDateTime, BResp) _
                                           Then
                        Msg = Msg & BResp
                        bNotifyAsk = True
                    End If
                End If

                'check for blocks
                'needs to see if ref is blocked by Home or Visitor
                'Needs to check all assigned refs.
                If DBPrefs.bAllowBlocks Then
                    ' Splits the assigned refs into the current slot's ref (RIn) and all the
                    ' others (ROthers), so CheckBlocks can test the current ref against the rest
                    ' and against the candidate game.
                    ROthers = New ArrayList
                    RIn = New clsRef
                    For J = 1 To Me.NumberRefs
                        If J <= ARef.Count Then
                            R = ARef(J - 1)
                            If R.ID > 0 Then
                                If J = i Then 'It's the one that's changed
                                    RIn = ARef(J - 1)
                                Else
                                    ROthers.Add(ARef(J - 1)) 'The rest
                                End If
                            End If
                        End If
                    Next
                    BResp = ""
                    If RIn.ID <> 0 AndAlso RIn.CheckBlocks(ROthers, BResp, GNew) Then
                        Msg = Msg & BResp
                        bNotifyAsk = True
                    End If
                End If

            Next
            ' After the per-slot checks, the home team's school/club checks its blocks against the
            ' full slot list. A hit is a warning, not a failure.
            If DBPrefs.bAllowBlocks Then
                T = XTeams.oItems(GNew.Home_ID)
                SPref = CType(XSchClubs.oItems(T.SchClubID), clsSchClub)
                T = XTeams.oItems(GNew.Visitor_ID)
                Dim SVis As clsSchClub = CType(XSchClubs.oItems(T.SchClubID), clsSchClub)
                BResp = ""
                If SPref.ID <> 0 AndAlso SPref.CheckBlocksRefs(ARef, BResp, GNew) Then
                    Msg = Msg & BResp
                    bNotifyAsk = True
                End If
                BResp = ""
            End If

            ' All six fee boxes must be numeric even when fewer refs are used; a blank box fails,
            ' because IsNumeric("") is False.
            If Not IsNumeric(txtPay1.Text) Then ChkSave = False : Msg = Msg & "Ref1 fee is not Numeric." & vbCrLf
            If Not IsNumeric(txtPay2.Text) Then ChkSave = False : Msg = Msg & "Ref2 fee is not Numeric." & vbCrLf
            If Not IsNumeric(txtPay3.Text) Then ChkSave = False : Msg = Msg & "Ref3 fee is not Numeric." & vbCrLf
            If Not IsNumeric(txtPay4.Text) Then ChkSave = False : Msg = Msg & "Ref4 fee is not Numeric." & vbCrLf
            If Not IsNumeric(txtPay5.Text) Then ChkSave = False : Msg = Msg & "Ref5 fee is not Numeric." & vbCrLf
            If Not IsNumeric(txtPay6.Text) Then ChkSave = False : Msg = Msg & "Ref6 fee is not Numeric." & vbCrLf
        Catch ex As Exception
            MessageBox.Show("ChkSave Exception: " & ex.Message)
            ChkSave = False

        End Try

        ' Returns the value built up in the function-name variable, which the Catch block may have
        ' set to False.
        Return ChkSave
    End Function
End Class
