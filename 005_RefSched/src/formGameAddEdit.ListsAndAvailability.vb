Imports System.Math
Imports GenSubs.GSubs.UtilsVB
Imports ET.etPrefs

Partial Public Class formGameAddEdit
    Inherits System.Windows.Forms.Form
    Implements BaseItemAddEditForm

    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        Dim DGR As DataGridViewRow
        Dim ItemID As Integer
        Dim de As DictionaryEntry

        cmbItems.Items.Clear()

        ' set all to false (To make sure others appear from different grids)
        For Each de In XGames.oItems
            ' Every game is reset first so that, after the loop, only games present in the current
            ' grid are flagged.
            G = CType(de.Value, clsGame)
            G.bInGrid = False
        Next

        ' don't have to add curitem when doing add because it will get added through the loop below (since it is selected).
        cmbItems.Items.Add(XGames.oItems.Item(0).Text)

        For Each DGR In frmAll2.DGGames.Rows
            ' Cell 0 of each grid row holds the game ItemID, and the combo follows grid order
            ' after the first entry.
            ItemID = CInt(DGR.Cells(0).Value)

            For Each de In XGames.oItems
                G = CType(de.Value, clsGame)
                If G.ItemID = ItemID Then
                    G.bInGrid = True
                    cmbItems.Items.Add(G.Text)
                    Exit For
                End If
            Next
        Next


        Dr.Close()

        If (curItem Is Nothing) Or (cmbItems.Items.Count <= 1) Then
            cmbItems.SelectedIndex = 0
        Else
            For Each de In XGames.oItems
                G = CType(de.Value, clsGame)
                If G.ItemID = curItem.ItemID Then
                    Exit For
                End If
            Next

            ' FindStringExact returns -1 when there is no match, and a match at index 0 falls
            ' through to the same index-0 selection.
            If cmbItems.FindStringExact(curItem.Text) > 0 Then
                cmbItems.SelectedItem = curItem.Text
            Else
                cmbItems.SelectedIndex = 0
            End If
        End If


        ' clear out unused refs ctls
        For i = DBPrefs.DefMaxRefs + 1 To 6
            ' Hides slots above DefMaxRefs. For example, DefMaxRefs = 4 hides slots 5 and 6.
            ' Nothing is hidden when DefMaxRefs is 6 or more.
            Select Case i
                Case 1
                    cmbRef1.Visible = False
                    lblRef1.Visible = False
                    btnEMR1.Visible = False
                Case 2
                    cmbRef2.Visible = False
                    lblRef2.Visible = False
                    btnEMR2.Visible = False
                Case 3
                    cmbRef3.Visible = False
                    lblRef3.Visible = False
                    btnEMR3.Visible = False
                Case 4
                    cmbRef4.Visible = False
                    lblRef4.Visible = False
                    btnEMR4.Visible = False
                Case 5
                    cmbRef5.Visible = False
                    lblRef5.Visible = False
                    btnEMR5.Visible = False
                Case 6
                    cmbRef6.Visible = False
                    lblRef6.Visible = False
                    btnEMR6.Visible = False
            End Select
        Next


    End Sub

    Private Sub LoadTeamType()
        Dim TypeList As New ArrayList
        Dim de As DictionaryEntry
        Dim S As String

        ' team type
        ' load arraylist with all team types in grid.
        For Each de In XTeams.oItems
            T = CType(de.Value, clsTeam)

            ' need to deal with duplicated team types.
            If TypeList.Contains(T.League) = False And T.League <> "(new)" Then TypeList.Add(T.League)
        Next
        ' sort the arraylist.
        TypeList.Sort()
        ' load combobox from arraylist
        cmbTeamType.Items.Clear()
        ' "All" sits at index 0, and LoadTeamSubSet treats SelectedIndex <= 0 as no league filter.
        cmbTeamType.Items.Add("All")
        For Each S In TypeList
            cmbTeamType.Items.Add(S)
        Next

        ' select first item.
        cmbTeamType.SelectedIndex = 0

    End Sub
    Private Sub LoadOrgLimit()
        Dim OrgList As New ArrayList
        Dim de As DictionaryEntry
        Dim S As String

        lblOrgLimit.Text = DBPrefs.strOrgType & ":"
        ToolTip1.SetToolTip(cmbOrg, "Limit the Selection of Teams to This Selected " & DBPrefs.strOrgType)

        ' Organization Limiter
        ' load arraylist with all Org in grid.
        For Each de In XTeams.oItems
            T = CType(de.Value, clsTeam)

            ' need to deal with duplicated orgs.
            If OrgList.Contains(T.SchClubName) = False And T.SchClubName.Length > 0 Then OrgList.Add(T.SchClubName)
        Next
        ' sort the arraylist.
        OrgList.Sort()
        ' load combobox from arraylist
        cmbOrg.Items.Clear()
        ' "All" sits at index 0, and LoadTeamSubSet treats SelectedIndex <= 0 as no organization
        ' filter.
        cmbOrg.Items.Add("All")
        For Each S In OrgList
            cmbOrg.Items.Add(S)
        Next

        ' select first item.
        cmbOrg.SelectedIndex = 0

    End Sub
    Private Sub LoadTeamSubSet()
        Dim HomeTeams As New ArrayList
        Dim de As DictionaryEntry
        Dim S As String

        cmbHomeTeam.Items.Clear()
        cmbVisitingTeam.Items.Clear()
        cmbHomeTeam.Items.Add("None")
        cmbVisitingTeam.Items.Add("None")
        For Each de In XTeams.oItems
            T = CType(de.Value, clsTeam)
            ' need to check if league is blank then all teams should load.
            ' dont' show nonexisting teams (0 index)
            If T.ItemID > 0 And (cmbTeamType.SelectedIndex <= 0 Or cmbTeamType.Text = T.League) And _
                (cmbOrg.SelectedIndex <= 0 Or cmbOrg.Text = T.SchClubName) Then
                ' need to deal with duplicated teams.
                HomeTeams.Add(T.Text)
            End If
        Next
        ' sort the arraylist.
        HomeTeams.Sort()
        ' Both combos get the same sorted list after "None" at index 0.
        For Each S In HomeTeams
            cmbHomeTeam.Items.Add(S)
            cmbVisitingTeam.Items.Add(S)
        Next
        ' select first item.
        cmbHomeTeam.SelectedIndex = 0
        cmbVisitingTeam.SelectedIndex = 0
    End Sub

    Private Sub LoadOtherControls()

        LoadTeamSubSet()

        cmbStatus.Items.Clear()
        cmbStatus.Items.Add("Played")
        cmbStatus.Items.Add("On")
        cmbStatus.Items.Add("Canceled")
        cmbStatus.Items.Add("Postponed")
        cmbStatus.Items.Add("Tentative")

        ' Index 1 is "On", the default status for a game.
        cmbStatus.SelectedIndex = 1

        ' num refs combo box
        cmbNumberRefs.Items.Clear()
        For i = 1 To DBPrefs.DefMaxRefs
            cmbNumberRefs.Items.Add(CStr(i))
        Next i
        cmbNumberRefs.Text = CStr(DBPrefs.DefNumberRefs)


        ' Load Default Pays
        txtPay1.Text = clsGlobals.FormatPay(DBPrefs.DefHRFee)
        ' Slot 1 gets the DefHRFee, and slots 2 to 6 get the DefRefFee.
        txtPay2.Text = clsGlobals.FormatPay(DBPrefs.DefRefFee)
        txtPay3.Text = clsGlobals.FormatPay(DBPrefs.DefRefFee)
        txtPay4.Text = clsGlobals.FormatPay(DBPrefs.DefRefFee)
        txtPay5.Text = clsGlobals.FormatPay(DBPrefs.DefRefFee)
        txtPay6.Text = clsGlobals.FormatPay(DBPrefs.DefRefFee)


        ' Takes the date part from dtpGameDate and the time of day from dtpGameTime. For example,
        ' a date value of 3/14 10:00 and a time value of 1/1 18:30 give 3/14 18:30.
        dtGameDateTime = dtpGameDate.Value.Date.Add(dtpGameTime.Value - dtpGameTime.Value.Date)

        LoadRefs()

    End Sub

    Public Sub LoadRefs()
        ' if single add then load ALL available refs else load ALL refs.
        If bLoaded Then
            ' bRefsLoaded stays False while the combos are refilled and is set back to True only
            ' after SetScreenRefs.
            bRefsLoaded = False
            Call SetRefsVisible()
            ' com list is normally in class where getting 
            ' all then it is teams->regs->refs
            If (chkAvailRefs.Checked Or (SelClass <> "All")) Then LoadRefs2Assign_Available() Else LoadRefs2Assign_All()
            Call SetScreenRefs()
            bRefsLoaded = True
        End If

    End Sub
    Private Sub LoadRefs2Assign_Available()
        Dim ARs As Hashtable = Nothing
        Dim de As DictionaryEntry
        Dim AvailRefs As New ArrayList
        Dim R As clsRef

        Call GetAvailableRefs(ARs, dtGameDateTime)

        ' if all Regs then do strictly by reg
        For Each de In ARs
            R = CType(de.Value, clsRef)
            AvailRefs.Add(R.Text)
        Next
        ' sort the arraylist.
        AvailRefs.Sort()
        ' Each visible ref combo gets "None" at index 0, followed by the sorted names.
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
            cmb.Items.Clear()
            cmb.Items.Add("None")
            For Each strVal As String In AvailRefs
                ' The "(new)" entry is never offered as an assignable ref.
                If strVal <> "(new)" Then
                    cmb.Items.Add(strVal)
                End If
            Next
            cmb.SelectedIndex = 0

        Next i

    End Sub

    Private Sub LoadRefs2Assign_All()
        Dim de As DictionaryEntry
        Dim AvailRefs As New ArrayList
        Dim R As clsRef

        bRefsLoaded = False


        ' if all Refs then load All refs into dd list..
        For Each de In XRefs.oItems
            R = CType(de.Value, clsRef)
            ' don't add the 'none' ref.
            If R.ItemID > 0 Then AvailRefs.Add(R.Text)
        Next

        ' sort the arraylist.
        AvailRefs.Sort()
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
            cmb.Items.Clear()
            cmb.Items.Add("None")
            For Each strVal As String In AvailRefs
                cmb.Items.Add(strVal)
            Next
            cmb.SelectedIndex = 0

        Next i
    End Sub

    Private Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        ' check if any info changed.
        Dim de As DictionaryEntry
        Dim bChanged As Boolean = False

        ' G refers to curItem itself, so the zeroing below changes the current item, not a copy.
        G = CType(curItem, clsGame)

        ' if new then load game itemid's to 0 (unknown)
        If G.ItemID = 0 Then
            ' play/off/cancel
            G.Home_ID = 0
            ' For a new game the team and ref IDs start at 0, so any team chosen on screen counts
            ' as a change.
            G.Visitor_ID = 0
            For i = 1 To 6
                G.AssRefs(i) = 0
            Next
        End If

        ' get item id of team.
        For Each de In XTeams.oItems
            T = CType(de.Value, clsTeam)
            If T.Text = cmbHomeTeam.Text Then
                If G.Home_ID <> T.ItemID Then
                    bChanged = True
                End If
            End If
            If T.Text = cmbVisitingTeam.Text Then
                If G.Visitor_ID <> T.ItemID Then
                    bChanged = True
                End If
            End If
        Next


        ' if home/visitor team = 'none' then all away, or if set to 'none' and G.home_ID > 0.
        If G.Home_ID > 0 And cmbHomeTeam.Text.ToLower = "none" Then bChanged = True
        If G.Visitor_ID > 0 And cmbVisitingTeam.Text.ToLower = "none" Then bChanged = True
        If Date.Compare(G.GameDate, dtpGameDate.Value) <> 0 Then bChanged = True
        If Date.Compare(G.GameDate, dtpGameTime.Value) <> 0 Then bChanged = True
        If G.Status <> cmbStatus.Text Then bChanged = True
        If G.GameSite.Trim <> cmbGameSite.Text.Trim Then bChanged = True
        If G.Score <> txtScore.Text Then bChanged = True
        If G.Winner <> cmbWinner.SelectedValue Then bChanged = True
        If G.Comments <> txtComments.Text Then bChanged = True
        If G.GameType <> ddlGameType.Text Then bChanged = True



        ' Must run before the comparisons below, which read NumberRefs and the AssRefs, NotfRefs,
        ' ConfRefs, PaidRefs and Pay arrays it fills.
        GetScreenRefInfo()

        If G.NumberRefs <> NumberRefs Then bChanged = True
        ' check refs
        For i = 1 To NumberRefs
            ' Only the first NumberRefs slots are compared, so changes in higher slots do not
            ' count.
            If G.AssRefs(i) <> AssRefs(i) Then bChanged = True
            If G.NotfRefs(i) <> NotfRefs(i) Then bChanged = True
            If G.ConfRefs(i) <> ConfRefs(i) Then bChanged = True
            If G.PaidRefs(i) <> PaidRefs(i) Then bChanged = True
            If G.Pay(i) <> Pay(i) Then bChanged = True
        Next


        Return bChanged

    End Function
    Private Sub Position()
        ' center controls
        grpBtn.Top = Me.ClientSize.Height - Me.cmdSave.Height * 3
        ' Integer division centers the button group horizontally.
        grpBtn.Left = (Me.ClientSize.Width - grpBtn.Width) \ 2

    End Sub

    Public Function CheckIfRefAvailable(ByVal Refname As String, ByRef CurGame As clsGame, ByVal dy As Date, ByRef Msg As String) As Boolean
        Dim r As New clsRef
        ' "None" in any letter case always counts as available, with no lookup.
        If Refname.ToLower = "none" Then Return True
        If Not r.ExistsInDBText(Refname, True) Then
            Msg = "Ref Not found."
            Return False
        Else
            Return r.CheckIfRefAvailable(CurGame, dy, Msg)
        End If
    End Function
    Public Function CheckIfLocationAvailable(ByVal G As clsGame) As Boolean
        Dim t1 As clsTeam = Nothing
        Dim t2 As clsTeam = Nothing
        Dim g1 As clsGame
        Dim GameList As String = ""
        Dim GameCounter As Integer = 0
        Dim bChgLoc As Boolean = False

        ' home game.
        If G.Home_ID = 0 Then Return True

        For Each de1 As DictionaryEntry In XGames.oItems
            g1 = CType(de1.Value, clsGame)
            bChgLoc = False
            ' A conflict needs another stored game at exactly the same GameDate and the same
            ' Site_ID.
            If g1.ItemID <> G.ItemID And g1.ItemID > 0 And g1.GameDate = G.GameDate And g1.Site_ID = G.Site_ID Then
                ' if no site entered then if there are... 
                '-- then check if game site combination is repeated also unless 1 site allowed per org
                '-- in which case, check if clubname is repeated.
                If G.Site_ID <> 0 Then
                    bChgLoc = True
                Else
                    ' With no site set (Site_ID 0), two games only clash when both home teams
                    ' share a SchClubID.
                    XTeams.FindItemWithID(G.Home_ID, t1)
                    XTeams.FindItemWithID(g1.Home_ID, t2)
                    If t1.SchClubID = t2.SchClubID Then bChgLoc = True
                End If
                ' Returns False only when the user answers No. With no home team the check is
                ' skipped entirely.
                If bChgLoc Then
                    GameCounter += 1
                    GameList &= g1.Text & vbCrLf
                End If
            End If
        Next

        If GameCounter > 0 Then
            ' check if sure wanted in case the team location changed
            XTeams.FindItemWithID(G.Home_ID, T)
            If MessageBox.Show("GameSite Schedule Conflict. " _
                & vbCrLf & vbCrLf & DBPrefs.strOrgType & ": " & T.SchClubName _
                & vbCrLf & "Game Site: " & G.GameSite _
            & vbCrLf & "Game Site Address: " & G.GameSiteAddress _
                & vbCrLf & vbCrLf & "has " & GameCounter.ToString & " other " & GenSubs.GSubs.SingPlrl("Game", GameCounter) _
                & " Scheduled to play on: " _
                & vbCrLf & vbCrLf & "Date: " & Format(G.GameDate, Pref.Display_mmddyy_Date) _
                & vbCrLf & "Time: " & G.GameDate.ToString("hh:mm tt") _
                & vbCrLf & vbCrLf & "Other Games Scheduled: " & vbCrLf & GameList _
                                 & vbCrLf & "Continue to " & Me.cmdSave.Text & " current Game?", _
                   T.SchClubName & " GameSite: " & G.GameSite & " - Schedule conflict.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return False
        End If

        ' No conflict
        Return True
    End Function
    Public Sub GetAvailableRefs(ByRef AvailRefs As Hashtable, ByVal dy As Date)
        ' this fn returns list of available refs given a game date
        Try
            ' load AvailRefs with same entries as XRefs (keyvalue pairs of refivd/ref)
            AvailRefs = CType(XRefs.oItems.Clone, Hashtable)
            ' Hashtable.Clone is a shallow copy, so removing keys here leaves XRefs.oItems intact
            ' while the clsRef objects stay shared. Key 0 is dropped so it never shows as an
            ' available ref, just as LoadRefs2Assign_All skips ItemID 0.
            If AvailRefs.Contains(0) Then AvailRefs.Remove(0)


            Dim de As DictionaryEntry
            Dim R As clsRef

            ' start by loading hashtable with all inactive and wrong reg refs.
            For Each de In XRefs.oItems
                R = CType(de.Value, clsRef)
                ' de reads not available due to unavailable date, dont display (use remove)
                ' Also, if in single reg mode, then only add refs to list that are in the cur reg.
                If R.ActiveFlag = "N" Or (SelClass <> "All" And R.Clss <> SelClass) Then
                    ' Inactive refs, and refs outside SelClass when one class is selected, are
                    ' removed even when chkAvailRefs is unchecked.
                    AvailRefs.Remove(R.ID)
                End If

            Next

            Dim ID As Integer


            ' remove refs that have same date.
            If chkAvailRefs.Checked Then
                ' get rid of refs that are scheduled on same day -- skip for grandfather clauses (strict reg settings)
                Sql = "Select Distinct R.Ref_ID from ((RS_Refs R Left Join RS_RefGame A on R.Ref_ID=A.Ref_ID) Left Join RS_Games G on A.Game_ID=G.Game_ID) " & _
                        "where  " & Dbo.SqlDateTime(dy) & " = G.GameDate and G.Game_ID <> " & curItem.ItemID.ToString & " and G.Chp_ID = " & Chp_ID.ToString

                ' Drops refs already assigned to another game at exactly this date and time in the
                ' same Chp_ID. The current game is excluded so that editing it keeps its own refs
                ' in the list. Removing a key that is not present is a no-op on a Hashtable.
                Dr = Dbo.GenGetReader(Sql)
                While Dr.Read
                    ID = CInt(Dr.Item(0))
                    If AvailRefs.Contains(ID) Then AvailRefs.Remove(ID)
                End While
                Dr.Close()
                Dr.Dispose()

                ' get ride of refs that are IN unselected classes
                ' or NOT in their class .. but only if not single reg

                ' get rid of refs with unavailable dates but only if not the grandfather clause
                ' Always check unavailable days on single adds no matter what the class selected.
                Sql = "Select Distinct R.Ref_ID from RS_Refs R Left Join RS_UnAvailableDays U on R.Ref_ID=U.Ref_ID " & _
                      "where  ((U.PartialDay=0 and (" & Dbo.SqlDate(dy) & " = UnavailableDay or (U.MultiDay=1 and " & Dbo.SqlDate(dy) & " >= UnavailableDay and " & Dbo.SqlDate(dy) & " <= UADayEnd))) " & _
                      "or (U.PartialDay=1 and " & Dbo.SqlDateTime(dy) & " >= StartTime and " & Dbo.SqlDateTime(dy) & " <= EndTime)) and R.Chp_ID = " & Chp_ID.ToString
                ' A full-day entry matches on its date, or on any date of its range. A partial-day
                ' entry matches when the game time falls within StartTime to EndTime, both ends
                ' inclusive.
                Dr = Dbo.GenGetReader(Sql)
                While Dr.Read
                    ID = CInt(Dr.Item(0))
                    If AvailRefs.Contains(ID) Then AvailRefs.Remove(ID)
                End While
                Dr.Close()
                Dr.Dispose()


                ' get rid of refs that have a late game
                Sql = "Select RS_Refs.Ref_ID from RS_Refs " & _
                    "where " & Dbo.SqlCDate(Dbo.Sqliif("Len(RTrim(" & Dbo.SqlNvl("TimeAvailable", "''") & "))>0", "TimeAvailable", "'12:00 PM'")) & " > " & Dbo.SqlCDate("'" & dy.ToString("hh:mm tt") & "'") & " and Chp_ID = " & Chp_ID.ToString

                ' A blank or null TimeAvailable counts as 12:00 PM, so a ref with no time set is
                ' dropped from any game starting before noon, for example at 11:00 AM.
                Dr = Dbo.GenGetReader(Sql)
                While Dr.Read
                    ID = CInt(Dr.Item(0))
                    If AvailRefs.Contains(ID) Then AvailRefs.Remove(ID)
                End While
                Dr.Close()
                Dr.Dispose()
            End If


        Catch ex As Exception
            ' On any error the message is shown and the method returns with whatever filtering was
            ' done before the failure.
            MessageBox.Show("Problem Getting Available Refs: " & ex.Message)
        End Try
    End Sub

    Private Function CheckIfTeamAvailable(ByVal TeamID As Integer, ByVal TeamFullName As String, ByVal dy As Date) As Boolean
        ' this fn checks home/away team availability given a game date
        Dim g1 As clsGame
        Dim DE As DictionaryEntry

        ' get rid of all teams that have games scheduled on the same day, start time.
        For Each DE In XGames.oItems
            ' Only other games already stored (ItemID > 0) are checked, and a TeamID of 0 ("None")
            ' never conflicts.
            g1 = CType(DE.Value, clsGame)
            ' only check if game item under evaluation is in the Games collection and it's a full game.
            If g1.ItemID <> curItem.ItemID And g1.ItemID > 0 Then
                ' only check if game doesn't have a blank team
                If TeamID <> 0 Then
                    If TeamID = g1.Home_ID Or TeamID = g1.Visitor_ID Then
                        ' check if same date and start-time then bad
                        If g1.GameDate = dy Then
                            ' A game at the identical date and time is a hard stop with no option
                            ' to continue. This check runs first, so identical times never reach
                            ' the 60-minute prompt.
                            MessageBox.Show(TeamFullName & " has another Game (Game_ID: " & g1.ItemID.ToString & ") on " & Format(dy, Pref.Display_mmddyy_Date) & " at " & dy.ToString("hh:mm tt") & ".", TeamFullName & " - Schedule conflict.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If

                        ' if same team has games scheduled less than 60 minutes apart, then warn user
                        If Pref.bFlagGameSameTeam60Min And Abs(DateDiff(DateInterval.Minute, dy, g1.GameDate)) <= 60 Then
                            ' The gap test is inclusive, so games exactly 60 minutes apart, such
                            ' as 6:00 and 7:00 PM, still warn. Answering No or Cancel both block
                            ' the save.
                            If MessageBox.Show(TeamFullName & " has another Game (Game_ID: " & g1.ItemID.ToString & ") on " & Format(g1.GameDate, Pref.Display_mmddyy_Date) & " at " & g1.GameDate.ToString("hh:mm tt") & "." _
                                               & vbCrLf & vbCrLf & "Did you want to schedule these games so close together?", _
                                               TeamFullName & " has another game within an hour.", _
                                               MessageBoxButtons.YesNoCancel, _
                                               MessageBoxIcon.Information) <> DialogResult.Yes Then Return False
                        End If

                    End If
                End If
            End If
        Next

        Return True

    End Function

    Public Function GetDateTime(ByVal IDateTimeChg As Integer) As Boolean

        ' Returns False until both the form and the game are loaded. It also returns False after a
        ' failed parse.
        If (bLoaded And bGameLoaded) = False Then Return False

        Try
            dtGameDateTime = dtpGameDate.Value.Date.Add(dtpGameTime.Value - dtpGameTime.Value.Date)
            Return True
        Catch ex As Exception
            ' note if you hit cancel then it sets the value to null.. so this doesn't really work.
            If IDateTimeChg = 1 Then Msg = "Not a Valid Date." Else Msg = "Not a Valid Time."
            MessageBox.Show(Msg, Msg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Both pickers are reset from the stored game date and time so their date and time
            ' parts agree again.
            dtpGameDate.Value = G.GameDate
            dtpGameTime.Value = G.GameDate
            dtGameDateTime = G.GameDate
        End Try

        Return False

    End Function
End Class
