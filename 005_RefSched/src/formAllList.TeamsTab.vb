' Runs the Teams tab of the list form, plus the School/Club sort and delete buttons. The filter
' combos become SQL conditions, and LoadTableTeams runs the query, binds the grid and then refills
' the combos through LoadSelectorsTeams. LoadSelectorsTeams holds ILoadedTeams at 0 while it
' refills, so the combo change handlers reload the grid only after the combos are settled. Grid
' clicks keep IDNoTeams in step with the selected row for the display and delete buttons.
' Deletions set the teams, games and assignments changed flags, and initTeams reloads only when
' blnTeamsChanged is set. EmailTeamScheds goes through a table of teams, builds one message per
' coach with the schedule attached or embedded, and counts each send for the closing summary.
Imports System.Net.Mail
Imports ET
Imports Microsoft
Imports VB = Microsoft.VisualBasic

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    '------School/Club-----------
    Private Sub DGSchClubs_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGSchClubs.ColumnHeaderMouseClick
        'Handle clicking on any column header
        Dim strColName As String

        strColName = strSortKeySchClubs 'just in case

        ' The key is the bound table's column name, which is the grid header. The branches below
        ' map headers named after the org type back to real field names.
        strSortKeySchClubs = TblSchClub.Columns(e.ColumnIndex).ToString

        'Adjust sort typing as necessary
        If strSortKeySchClubs = clsGlobals.DBPrefs.strOrgType Then 'No CoachL1,CoachL2 conversion needed here (plus has same name)
            ' Example: if strOrgType is "School", a click on the "School" header sorts by
            ' SchClubName.
            strSortKeySchClubs = "SchClubName"
        ElseIf strSortKeySchClubs = clsGlobals.DBPrefs.strOrgType & "_Type" Then
            ' The "<org type>_Type" header maps the same way, to SchClubType.
            strSortKeySchClubs = "SchClubType"
        End If

        'make next sort in the cycle
        strSortDirSchClubs = strSortSql(CInt(DGSchClubs.SortOrder)) 'Toggle sort order

    End Sub

    ''' <summary>
    ''' Removes only the School/Club rows now held in TblSchClub, which is the filtered display. It
    ''' counts only the rows that ChkRemove reports as removed, then rebuilds the tables once.
    ''' </summary>
    Private Sub btnDeleteSchClubsAllDisplayed_Click(sender As Object, e As EventArgs) Handles btnDeleteSchClubsAllDisplayed.Click
        Dim row As DataRow
        Dim i As Integer
        Dim j As Integer

        If System.Windows.Forms.MessageBox.Show("Delete all " & clsGlobals.DBPrefs.strOrgTypes & " in the current Display List?", "Delete Confirm.", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            i = -1

            For Each row In TblSchClub.Rows
                i = i + 1
                ' The first column of each displayed row is taken as the ID handed to ChkRemove.
                IDNoSchClub = row(0)
                ' ChkRemove can decline an item, so j counts actual removals rather than rows.
                If clsGlobals.XSchClubs.ChkRemove(IDNoSchClub) Then
                    j = j + 1
                End If
            Next

            ' The tables are rebuilt once after the loop, not once per removed row.
            InitAllItemsTables()

            ' j starts at the Integer default of 0, so no message appears when nothing was
            ' removed.
            If j > 0 Then System.Windows.Forms.MessageBox.Show(j.ToString & " " & clsGlobals.DBPrefs.strOrgTypes & " Deleted.", clsGlobals.DBPrefs.strOrgTypes & " Deleted.", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Deletes every School/Club through XSchClubs.DeleteAllItems, whether it is displayed or not.
    ''' Only the wording of the prompt depends on the filter.
    ''' </summary>
    Private Sub btnDeleteSchClubsAll_Click(sender As Object, e As EventArgs) Handles btnDeleteSchClubsAll.Click
        Dim strBtnMsg As String

        ' oItems.Count - 1 is treated as the total number of items. With 11 entries in oItems, a
        ' 10-row grid counts as the full list and gets the shorter prompt; any other row count is
        ' treated as a subset.
        If DGSchClubs.RowCount <> clsGlobals.XSchClubs.oItems.Count - 1 Then 'means a subset is displayed
            strBtnMsg = "Delete all " & clsGlobals.DBPrefs.strOrgTypes & " (Including Undisplayed " & clsGlobals.DBPrefs.strOrgTypes & ") (This will also delete all Teams, Games, and Assignments)?"
        Else
            strBtnMsg = "Delete all " & clsGlobals.DBPrefs.strOrgTypes & " (and all Teams, Games, and Assignments)?"
        End If

        If System.Windows.Forms.MessageBox.Show(strBtnMsg, "Delete Confirm.", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            XSchClubs.DeleteAllItems()

            InitAllItemsTables()

            System.Windows.Forms.MessageBox.Show("All " & clsGlobals.DBPrefs.strOrgTypes & " (and all Teams) Deleted.", clsGlobals.DBPrefs.strOrgTypes & " Deleted.", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End If

    End Sub

    '--------Teams-------

    Public Sub LoadSelectorsTeams()
        'Populate Drop Down Selectors
        Try
            ' Setting this to 0 stops the three SelectedIndexChanged handlers from reloading the
            ' grid while LoadCombo changes the combos. If anything below throws, the Catch leaves
            ' it at 0, and the filters stop reloading until a later call completes.
            ILoadedTeams = 0

            ' Both arrays are sized to NumCombos and used from index 1; index 0 stays empty.
            NumCombos = 3

            'Dim counters
            ReDim ActualFldNames(NumCombos)
            ' ddlSelectDropDowns and ActualFldNames are paired by index: each combo sits beside
            ' the field it filters on.
            ReDim ddlSelectDropDowns(NumCombos)

            ddlSelectDropDowns(1) = ddlTeamsClass
            ddlSelectDropDowns(2) = ddlTeamsSchClub
            ddlSelectDropDowns(3) = ddlTeamsTeamType

            ActualFldNames(1) = "Class"
            ActualFldNames(2) = "SchClubName"
            ActualFldNames(3) = "TeamType"

            ' The left join keeps teams that have no School/Club. Whr limits rows to the current
            ' Chp_ID and ends in " and " before it is handed to GetCmbWhr with each combo and its
            ' field.
            Frm = " From (RS_Teams T left join RS_SchClubs S on T.SchClub_ID=S.SchClub_ID) "
            Whr = " T.Chp_ID=" & Chp_ID.ToString & " and "

            'populate selectors from database
            Sql = "Select Distinct Class " & Frm & GetCmbWhr(ddlTeamsClass, ActualFldNames(1), Whr)
            ' Each combo is filled from the matching DISTINCT query, using the named column as its
            ' item text.
            clsGlobals.LoadCombo(ddlTeamsClass, Sql, "Class", 1)

            ' This query also selects S.SchClub_ID, so DISTINCT applies to name and ID together.
            ' Two clubs that share a name give two entries.
            Sql = "Select Distinct SchClubName, S.SchClub_ID " & Frm & GetCmbWhr(ddlTeamsSchClub, ActualFldNames(2), Whr)
            clsGlobals.LoadCombo(ddlTeamsSchClub, Sql, "SchClubName", 1)

            Sql = "Select Distinct TeamType " & Frm & GetCmbWhr(ddlTeamsTeamType, ActualFldNames(3), Whr)
            clsGlobals.LoadCombo(ddlTeamsTeamType, Sql, "TeamType", 1)

            ' This tests the form-wide ILoaded, not ILoadedTeams. The functions list is rebuilt
            ' only while ILoaded is 0, and its index 1 is the win/loss/tie mode that
            ' LoadTableTeams checks.
            If ILoaded = 0 Then
                cmbFunctionsTeams.Items.Clear()

                cmbFunctionsTeams.Items.Add("Show All")
                cmbFunctionsTeams.Items.Add("Show Teams Win Loss Tie Record")
                cmbFunctionsTeams.SelectedIndex = 0
            End If

            ' The filter handlers may now reload the grid.
            ILoadedTeams = 1
        Catch ex As Exception
            ' Errors are reported and not rethrown, so LoadTableTeams still finishes after a
            ' failed refill.
            Windows.Forms.MessageBox.Show("LoadSelectors Teams Exception: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds SQL from the filter combos, the sort key and the chosen function mode, then replaces
    ''' TblTeams, binds it to DGTeams and updates the titles and ID column visibility. Last, it
    ''' refills the selectors from the current data.
    ''' </summary>
    Private Sub LoadTableTeams()
        'Load DataGrid

        Try
            ' The School/Club column is aliased to the org type label, so its header follows
            ' DBPrefs.
            Dim strHType As String = clsGlobals.DBPrefs.strOrgType

            Sel = "Select T.Team_ID, T.DID as TID, S.SchClubName as " & strHType & ",TeamType as League,T.NickName,T.AgeGroup,T.Class," &
                        "CoachFirstName,CoachLastName,CoachHomePhone,CoachWorkPhone, CoachCellPhone,CoachEmail "

            Frm = "from (RS_Teams T Left Join RS_SchClubs S on T.SchClub_ID=S.SchClub_ID) "
            ' Rows with Team_ID 0 are excluded, and every later filter joins with "and".
            Whr = "Where Team_ID <> 0 "

            ' "ALL" means no filter on that field. Quotes are doubled, so O'Neil becomes 'O''Neil'
            ' in the literal.
            If ddlTeamsClass.Text <> "ALL" Then Whr = Whr & " And Class='" & ddlTeamsClass.Text.Replace("'", "''") & "' "
            If ddlTeamsTeamType.Text <> "ALL" Then Whr = Whr & " and TeamType='" & ddlTeamsTeamType.Text.Replace("'", "''") & "' "
            If ddlTeamsSchClub.Text <> "ALL" Then Whr = Whr & " and S.SchClubName='" & ddlTeamsSchClub.Text.Replace("'", "''") & "' "

            ' An empty key, set at start or by the Catch below, falls back to this three-column
            ' expression.
            If strSortKeyTeams.Length = 0 Then 'Need an initial Sort key
                strSortKeyTeams = "SchClubName+T.TeamType+T.NickName"
            End If

            ' The grid shows DID under the alias TID, so a TID header sort becomes T.DID. That
            ' text also appears in Sel, so the Contains test below passes.
            If strSortKeyTeams = "TID" Then
                strSortKeyTeams = "T.DID"
            End If

            ' The Chp_ID condition is added last. The win/loss query reuses Whr and appends its
            ' G.Winner conditions after it.
            Whr = Whr & " and T.Chp_ID=" & Chp_ID.ToString

            Grp = ""
            ' Ord is built here but cleared in win/loss mode, which carries its own ordering.
            Ord = " Order by " & strSortKeyTeams & strSortDirTeams

            'Now execute/add Select to ListView
            If cmbFunctionsTeams.SelectedIndex = 1 Then
                Dim Fields As String

                ' These fields are both selected and grouped, so each union branch groups on every
                ' column it selects apart from the counts.
                Fields = " NickName,AgeGroup,Class,CoachFirstName,CoachLastName,CoachHomePhone,CoachWorkPhone,CoachCellPhone,CoachEmail "

                Sel = "Select Team_ID,T.DID as TID,SchClubName,TeamType as League," & Fields

                ' Two FROM clauses join games to the team: one where the team is home, the other
                ' where it is the visitor.
                Dim frmHome As String = "from ((RS_Teams T Left Join RS_SchClubs S on T.SchClub_ID=S.SchClub_ID) Left Join RS_Games G on G.Home_ID=T.Team_ID) "
                Dim frmVis = "from ((RS_Teams T Left Join RS_SchClubs S on T.SchClub_ID=S.SchClub_ID) Left Join RS_Games G on G.Visitor_ID=T.Team_ID) "

                ' Grouping on the selected columns makes Count(*) the number of matching games per
                ' team in each branch.
                Grp = " Group by Team_ID, T.DID, SchClubName,TeamType, " & Fields

                ' Six UNION ALL branches each count one outcome in one role: a win is 'H' as home
                ' or 'V' as visitor, a loss the opposite, and a tie 'T' in either role. The outer
                ' query sums them per team. A team that won 2 and lost 1 at home and had a 'V' and
                ' a 'T' away gets Wins 3, Losses 1, Ties 1. A team with no game carrying 'H', 'V'
                ' or 'T' matches no branch and is absent from this view.
                Sql = "Select Team_ID, TID, SchClubName, League," & Fields &
                    ",Sum([Wins]) as [Wins], Sum([Losses]) as [Losses], Sum([Ties]) as [Ties] " &
                    " from (" &
                     Sel & ",Count(*) as [Wins],0 as [Losses], 0 as [Ties]  " & frmHome & Whr & " and (G.Winner='H') " & Grp &
                     "Union ALL " & Sel & ",Count(*) as [Wins],0 as [Losses], 0 as [Ties] " & frmVis & Whr & " and (G.Winner='V') " & Grp &
                     "Union ALL " & Sel & ",0 as [Wins],Count(*) as [Losses], 0 as [Ties] " & frmHome & Whr & " and (G.Winner='V') " & Grp &
                     "Union ALL " & Sel & ",0 as [Wins],Count(*) as [Losses], 0 as [Ties] " & frmVis & Whr & " and (G.Winner='H') " & Grp &
                     "Union ALL " & Sel & ",0 as [Wins], 0 as [Losses], Count(*) as [Ties] " & frmHome & Whr & " and (G.Winner='T') " & Grp &
                     "Union ALL " & Sel & ",0 as [Wins], 0 as [Losses], Count(*) as [Ties] " & frmVis & Whr & " and (G.Winner='T') " & Grp &
                     ") R  Group by Team_ID, TID, SchClubName, League," & Fields & "Order by Sum([Wins]) Desc, Sum([Losses]) Asc, Sum([Ties]) Asc  "

                ' The combined query already ends with its own Order by (most wins first, then
                ' fewest losses and ties), so the column sort key is not used here.
                Ord = ""
            Else
                Sql = Sel & Frm & Whr
                ' Order by is added only when the sort key text appears word for word in Sel, or is
                ' the default key. Any other key runs the query unsorted rather than risk an unknown column.
                If Sel.Contains(strSortKeyTeams) OrElse strSortKeyTeams = "SchClubName+T.TeamType+T.NickName" Then
                    Sql = Sql & Ord
                End If

            End If

            ' Existing bindings are cleared before the grid takes the new table.
            DGTeams.DataBindings.Clear()

            ' TblTeams is replaced on each load. The delete-displayed button and EmailTeamScheds
            ' use it as the current list, and Team_ID is its first column in both query forms.
            TblTeams = clsGlobals.Dbo.GetTab(Sql, "SchClubL1")

            DGTeams.DataSource = TblTeams

            SetGridColors()

            ' The title shows displayed rows over the total, with the total taken as oItems.Count
            ' - 1 as elsewhere: for example "Teams  (12 / 40)".
            lblTeamsGridTitle.Text = "Teams  (" & TblTeams.Rows.Count.ToString & " / " & (XTeams.oItems.Count - 1).ToString & ")"
            TeamsTab.Text = "Teams  (" & (XTeams.oItems.Count - 1).ToString & ")"

            Label8.Text = clsGlobals.DBPrefs.strOrgType

            ' Columns are sized to their content after binding, because the columns change with
            ' the query mode.
            DGTeams.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGTeams.AutoResizeColumns()

            ' The first row is selected only when the result has rows.
            If DGTeams.RowCount > 0 Then
                DGTeams.Rows(0).Selected = True
            End If

            ' Both query forms contain Team_ID and TID, so these lookups by name work in either
            ' mode.
            DGTeams.Columns("Team_ID").Visible = clsGlobals.bAdminShowActualIDs
            DGTeams.Columns("TID").Visible = DBPrefs.bShowIDs

        Catch ex As Exception
            ' Clearing the key makes the next load use the default sort, so a failing sort column
            ' does not break every later load.
            strSortKeyTeams = ""
            Windows.Forms.MessageBox.Show("AllList LoadTableTeams Problem: " & ex.Message)
        End Try

        ' This runs after the Try block, so headers and selectors are restored even when the query
        ' failed.
        DGTeams.RowHeadersVisible = True

        ' Without ILoadedTeams held at 0 during this refill, combo changes could fire the handlers
        ' and re-enter LoadTableTeams.
        LoadSelectorsTeams()

    End Sub

    ''' <summary>
    ''' Called when the tab is clicked. It reloads selectors and grid only when blnTeamsChanged is
    ''' set, then clears the flag.
    ''' </summary>
    Public Sub initTeams()

        If blnTeamsChanged Then
            LoadSelectorsTeams()

            LoadTableTeams()

        End If

        blnTeamsChanged = False

    End Sub

    ''' <summary>
    ''' Keeps IDNoTeams in step with the grid, so the display and delete buttons act on the row the
    ''' user picked.
    ''' </summary>
    Private Sub DGTeams_Click(sender As Object, e As EventArgs) Handles DGTeams.Click
        GetIDNo(DGTeams, IDNoTeams)
    End Sub

    Private Sub DGTeams_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGTeams.CurrentCellChanged
        GetIDNo(DGTeams, IDNoTeams)
    End Sub

    ''' <summary>
    ''' Double-clicking the grid opens the team the same way as the button.
    ''' </summary>
    Private Sub btnDisplayTeams_Click(sender As Object, e As EventArgs) Handles btnDisplayTeams.Click, DGTeams.DoubleClick

        Dim objTeam As New clsTeam

        GetIDNo(DGTeams, IDNoTeams)

        ' An ID of 0 means no row is selected, so no team is shown. InitTables runs either way.
        If IDNoTeams <> 0 Then
            objTeam.ItemID = IDNoTeams
            objTeam.Show(objTeam.ItemID)
        End If

        InitTables()

    End Sub

    ''' <summary>
    ''' GetTeam returning False means no team matches IDNoTeams. IsOkToRemoveFromDB(True) is the
    ''' confirmation step.
    ''' </summary>
    Private Sub btnDeleteTeams_Click(sender As Object, e As EventArgs) Handles btnDeleteTeams.Click
        Dim objTeam As New clsTeam

        GetIDNo(DGTeams, IDNoTeams)

        If GetTeam(IDNoTeams, objTeam) = False Then
            MessageBox.Show("No Team is currently selected.", "No Team selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            'Ask if Sure
            If objTeam.IsOkToRemoveFromDB(True) Then
                XTeams.Remove(IDNoTeams)

                ' Removing a team affects games and assignments too, so all three lists are
                ' flagged before InitItemsTables.
                blnTeamsChanged = True
                blnGamesChanged = True
                blnAsssChanged = True

                InitItemsTables()

            End If
        End If

    End Sub

    Private Sub btnAddTeams_Click(sender As Object, e As EventArgs) Handles btnAddTeams.Click
        Dim objTeam As New clsTeam

        ' ItemID 0 opens the team form for a new team. It is the same value that btnDisplayTeams
        ' treats as no selection.
        objTeam.ItemID = 0

        objTeam.Show(objTeam.ItemID)

        InitTables()

    End Sub

    Private Sub cmbTeamNameTeams_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlTeamsTeamType.SelectedIndexChanged
        ' Reloads only after LoadSelectorsTeams has finished, not while it is changing the combo
        ' items.
        If ILoadedTeams = 1 Then
            LoadTableTeams()
        End If
    End Sub

    Private Sub cmbSchClubTeams_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlTeamsSchClub.SelectedIndexChanged
        If ILoadedTeams = 1 Then
            LoadTableTeams()
        End If
    End Sub

    Private Sub cmbClassTeams_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlTeamsClass.SelectedIndexChanged
        If ILoadedTeams = 1 Then
            LoadTableTeams()
        End If
    End Sub

    ''' <summary>
    ''' Places the selector group full width at the top, the grid below it, and the button group
    ''' centred underneath.
    ''' </summary>
    Private Sub ScreenSetupTeams()
        IWidth = TC.DisplayRectangle.Width()
        IHeight = TC.DisplayRectangle.Height()

        grpSelTeams.Left = 0
        grpSelTeams.Top = 0
        grpSelTeams.Width = IWidth

        DGTeams.Left = 0
        DGTeams.Top = grpSelTeams.Top + grpSelTeams.Height
        DGTeams.Left = 0
        DGTeams.Width = IWidth
        ' The grid takes whatever height remains. With a 600-pixel area, an 80-pixel selector
        ' group and a 40-pixel button group, the grid top is 80 and its height is 600 - (80 + 40)
        ' = 480.
        DGTeams.Height = IHeight - (DGTeams.Top + grpBtnTeams.Height + 0)

        ' Integer division centres the buttons, and they sit directly under the grid at top 560 in
        ' the example above.
        grpBtnTeams.Left = (IWidth - grpBtnTeams.Width) \ 2
        grpBtnTeams.Top = DGTeams.Top + DGTeams.Height + 0


    End Sub

    Private Sub TeamsTab_Click(sender As Object, e As EventArgs) Handles TeamsTab.Click

        initTeams()

    End Sub

    ''' <summary>
    ''' Removes the teams held in TblTeams, which is the filtered display, counting only the
    ''' removals that ChkRemove confirms.
    ''' </summary>
    Private Sub btnDeleteTeamsAllDisplayed_Click(sender As Object, e As EventArgs) Handles btnDeleteTeamsAllDisplayed.Click
        Dim row As DataRow
        Dim i As Integer
        Dim j As Integer

        If System.Windows.Forms.MessageBox.Show("Delete all Teams in the current Display List?", "Delete Confirm.", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            i = -1

            For Each row In TblTeams.Rows
                i = i + 1
                IDNoTeams = row(0)
                If XTeams.ChkRemove(IDNoTeams) Then j = j + 1
            Next

            ' Games and assignments are flagged as well, because they depend on the removed teams.
            blnTeamsChanged = True
            blnGamesChanged = True
            blnAsssChanged = True

            InitItemsTables()

            If j > 0 Then System.Windows.Forms.MessageBox.Show(j.ToString & " Teams Deleted.", "Teams Deleted.", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Sends one schedule email per team coach. FileType "Calendar" goes through CalFunction; any
    ''' other type is sent from a schedule file as an attachment or an embedded body.
    ''' </summary>
    Public Sub EmailTeamScheds(FileType As String)
        'Set up to Email Team Schedules
        Dim mailClient As New SmtpClient()
        Dim FileName As String = ""
        Dim SchedMessage As System.Net.Mail.MailMessage = Nothing
        Dim mailAttachment As System.Net.Mail.Attachment = Nothing
        Dim TblCoaches As DataTable
        Dim eleCoaches As clsETEleTab = Nothing
        Dim n As Integer = 0

        ' blnEECancel is reset so a cancel from an earlier run does not stop this one.
        SchedType = "Team"
        blnEECancel = False

        ''Open a Form that will give the user to set various options:
        ''So need a New Form with the emailing options set out
        Dim frmOptions As New formTeamSchedMailOptions
        frmOptions.FileType = FileType

        ' Cancelling the options dialog leaves before any directory prompt or mail.
        If frmOptions.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If

        ' The default export directory is used unless preferences say to ask. An empty answer ends
        ' the method without sending.
        FileDirectory = Pref.TeamExDir
        If Not Pref.bExportUseDefaultDir Then
            Dim sDir As String = Pref.TeamExDir
            GetDirLoc(sDir, "Directory Location of Team Schedules.")

            'Make sure we're in the right Pref.TMExDir
            If Len(sDir) = 0 Then
                Return
            End If

            FileDirectory = sDir

        End If

        'We have our Email Options and parameters .  .  .
        If Pref.bExportSelectItems Then
            ''Get from Selected Coaches.  
            'First Highlight Coaches Tab in All List Form.
            frmAll2.TC.SelectedIndex = 3
            'Then change screen setup based on current Coaches list.
            If CBool(frmAll2.TblTeams.Rows.Count < XTeams.oItems.Count - 1) Then
                ' When only a subset is displayed, a Yes shows all teams so the selection is made
                ' from the full list.
                If AskYesNoCancel("Currently a Subset of Teams are Displayed." & vbCrLf & vbCrLf & "Select from All Teams?", "Teams to Select from", Pref.bExportInform) Then
                    frmAll2.btnShowAllTeams.PerformClick()
                End If

                If clsGlobals.blnEECancel Then Exit Sub

            End If

            'Now let's provide an interface for the select from all Reffies option
            TblCoaches = EtSelectTeamCoaches(eleCoaches, "Team Coaches to Email " & FileType & " Schedules")
            ' An empty selection ends the method with no summary.
            If TblCoaches.Rows.Count = 0 Then Exit Sub

        Else
            'Get from whole Coaches list
            'Calling With lnCoach Filters will throw error
            frmAll2.InitAllTables()
            frmAll2.Show()

            ' Here the whole teams table of frmAll2, after InitAllTables, is the list to mail.
            TblCoaches = frmAll2.TblTeams
        End If

        'Highlight games Page
        frmAll2.TC.SelectedIndex = 5

        'Need to setup the email method
        Dim row As DataRow

        'To insure full schedule is written so saved copy will have calendar entries.
        If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then ShowAllGames(True)

        ' Messages go out only when SetupGmailServer returns True; otherwise the summary reports 0
        ' mailed.
        If SetupGmailServer(mailClient, SchedMessage, False) Then

            For Each row In TblCoaches.Rows  'for every teams in the current list

                ' The first column of each row is converted to the ID that GetTeam uses to fill T.
                GetTeam(Convert.ToInt32(row(0)), T)

                Try
                    ' Each team gets its own message, and the Finally below disposes it, along
                    ' with its attachments, on every path.
                    SchedMessage = New System.Net.Mail.MailMessage

                    ' With no coach address, OK skips the team and Cancel ends the loop; both
                    ' routes still pass through Finally.
                    If T.CoachEmail.Length = 0 Then
                        If System.Windows.Forms.MessageBox.Show(T.Text & " coach has no Email Address specified so this email will not be sent.", "Missing Email Address", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Information) = DialogResult.Cancel Then
                            blnEECancel = True
                        End If

                        If blnEECancel Then
                            Exit For
                        Else
                            Continue For
                        End If
                    End If

                    'Then set who to send to
                    SchedMessage.To.Add(T.CoachEmail)

                    'Set up sender
                    SchedMessage.From = New MailAddress(clsGlobals.Pref.AssignersEmailAddr)

                    'Now let's set the subject
                    SchedMessage.Subject = clsGlobals.DBPrefs.Sport & " Team Schedule for: " & T.Text

                    'Add the file text. 
                    If FileType = "Calendar" Then
                        ' For Calendar, CalFunction receives n and the inform flag; this method
                        ' itself does not send the message built here.
                        CalFunction(2, n, clsGlobals.Pref.bExportInform)
                    Else
                        ' The schedule is written first, so the existence check below sees the
                        ' current file.
                        If bAlwaysWriteSchedules Then AutoExportTeamSched(T, FileType) 'Write the schedule in case it is not there or changed
                        FileName = TeamSchedFileName(FileType, T, False)

                        'Ask if FileType file Doesn't exist and doesn't want autowrite schedules - check for change numbers
                        If Not System.IO.File.Exists(FileName) Then
                            ' A cancel in AskFileName ends the whole method without the summary. A
                            ' file that is not found skips only this team.
                            Dim bFileFound As Boolean = clsGlobals.AskFileName(FileName, "Team Schedule for: " & T.Text, clsGlobals.Pref.TeamExDir, FileType)
                            If clsGlobals.blnEECancel Then
                                Exit Sub
                            End If
                            If Not bFileFound Then
                                Continue For
                            End If
                        End If

                        'Now let's add  FileType type stuff
                        Try

                            ' Text with embedding turned on becomes an HTML heading with the
                            ' schedule embedded; every other case attaches the file.
                            If clsGlobals.Pref.bEmailTextEmbed And FileType = "Text" Then
                                SchedMessage.Body = "<h1>" & clsGlobals.DBPrefs.Sport & " Team Schedule for: " & T.Text & "</h1>"
                                EmailTextCalEmbed(SchedMessage, FileName)
                            Else
                                SchedMessage.Body = "In attached file please find " & clsGlobals.DBPrefs.Sport & " Team Schedule for: " & T.Text
                                mailAttachment = New System.Net.Mail.Attachment(FileName)
                                SchedMessage.Attachments.Add(mailAttachment)
                            End If

                            'Ask if Ready and display to be Sent
                            If AskYesNoCancel("Mail " & FileType & " Team Schedule for: " & T.Text & vbCrLf &
                                        "to: " & vbCrLf & vbCrLf &
                                        T.CoachFirstname & " " & T.CoachLastname & vbCrLf &
                                        "Email Address: " & T.CoachEmail & "?", "Mail Schedule", clsGlobals.Pref.bExportInform) Then
                                ' The wait cursor covers only the send. The Catch restores it if
                                ' the send fails.
                                Cursor = Cursors.WaitCursor
                                mailClient.Send(SchedMessage) 'this is the major critical step, to send the mail
                                Cursor = Cursors.Default
                                ' n counts only messages actually sent, and the summary reports
                                ' it.
                                n = n + 1
                                If clsGlobals.Pref.bExportInform Then System.Windows.Forms.MessageBox.Show("Mail sent with " & FileType & "  Schedule to: " & vbCrLf & vbCrLf &
                                        T.CoachFirstname & " " & T.CoachLastname & vbCrLf &
                                        "Email Address: " & T.CoachEmail, "Mail Sent.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        Catch ex As Exception
                            Cursor = Cursors.Default
                            ' A failure while building or sending is reported, and the loop moves
                            ' on to the next team.
                            ShowEmailErrorMessage(1, ex)
                        End Try
                    End If

                    ' A cancel set during this team stops the loop before the next team.
                    If clsGlobals.blnEECancel Then Exit For

                Catch ex As Exception
                    ' Any other error for a team, such as a malformed address, skips that team
                    ' with a message.
                    MessageBox.Show(ex.Message, "Team Schedule not emailed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Continue For
                Finally
                    If SchedMessage IsNot Nothing Then SchedMessage.Dispose()
                End Try

            Next

        End If

        If clsGlobals.bAlwaysWriteSchedules Then ShowAllCmb(ddlGamesTeam)

        'Give a warning if any not sent for problem emails
        If clsGlobals.blnEECancel Then
            ' The total counts every listed team, skipped ones included: 10 rows with 2 missing
            ' addresses and 8 sends reads "8 of 10".
            MessageBox.Show("Canceled: Team Schedules Emailed." & vbCrLf & vbCrLf &
                            n.ToString & " of " & TblCoaches.Rows.Count.ToString & " Team Schedules were mailed.",
                            "Email Team Schedules Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Completed: Team Schedules Emailed." & vbCrLf & vbCrLf & n.ToString & " of " & TblCoaches.Rows.Count.ToString & " Team Schedules were mailed.",
                            "Email Team Schedules Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

End Class
