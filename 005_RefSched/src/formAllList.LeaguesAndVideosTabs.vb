Imports GenSubs.Utilities
Imports RSCode.ET

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

#Region "Share Declarations"

#End Region ' Shared Declarations

#Region "Leagues Tab"

#Region "Leagues Tab Declarations"


#End Region ' Leagues Tab Declarations

#Region "Leagues Tab Code"

    Private Sub DGLeagues_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGLeagues.CurrentCellChanged
        GetIDNo(DGLeagues, IDNoLeagues)
    End Sub
    Private Sub btnDisplayLeagues_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDisplayLeagues.Click, DGLeagues.DoubleClick
        ' Display the selected Leagues in a form
        Dim f As New clsLeague

        GetIDNo(DGLeagues, IDNoLeagues)
        ' An ID of 0 means no row is selected, so the form is not opened. The tables are
        ' reinitialised either way.
        If IDNoLeagues <> 0 Then
            f.ItemID = IDNoLeagues
            f.Show(f.ItemID)
        End If

        InitTables()

    End Sub
    Private Sub btnDeleteLeagues_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteLeagues.Click
        'Determine the selected item
        Dim xLeague As New clsLeague

        GetIDNo(DGLeagues, IDNoLeagues)
        If clsGlobals.GetLeague(IDNoLeagues, xLeague) = False Then
            MessageBox.Show("No League is currently selected.", "No League selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If xLeague.IsOkToRemoveFromDB(True) = False Then Exit Sub ' Ask here

        clsGlobals.XLeagues.Remove(IDNoLeagues)
        clsGlobals.blnLeaguesChanged = True
        ' Same rule as bulk delete: a single removed League also marks Games and Assignments
        ' changed.
        clsGlobals.blnGamesChanged = True
        clsGlobals.blnAsssChanged = True
        InitItemsTables()

    End Sub
    Private Sub btnAddLeagues_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddLeagues.Click
        ' Add a new item to the Leagues menu 
        Dim f As New clsLeague

        ' Assign an ItemID to the new League.
        f.ItemID = 0
        ' ItemID 0 is the same value the display handler treats as no selection. Here it opens the
        ' form for a new League.
        f.Show(f.ItemID)
        ' Parms here same as clickin the Add LEague button 
        InitTables()

    End Sub
    Private Sub cmbLeagueNameLeagues_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlLeaguesLeague.SelectedIndexChanged

        ' Combo changes made while the selectors are being set up do not reload the grid.
        If ILoadedLeagues = 1 Then
            LoadTableLeagues()
        End If

    End Sub
    Private Sub ScreenSetupLeagues()

        'Form is allways set to max sizr and cannot be dragged smaller (minimum size = startup size)
        ' Had grpbtnItems on bottom of form, btnShowAllItems on left of grpbtnItems, grpSelItems on top.
        ' These controls now are all moved to TC and are manipulated within it.


        ' Set up the controls on the form

        '------------------------------------
        ' Set up the grpSelX at the top
        '------------------------------------

        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height

        grpSelLeagues.Left = 0
        grpSelLeagues.Top = 0
        grpSelLeagues.Width = IWidth


        '-----------------------------------------------------
        ' Set up the Main Grid.  At the top left below the Selectors
        '-----------------------------------------------------

        DGLeagues.Left = 0
        DGLeagues.Top = grpSelLeagues.Top + grpSelLeagues.Height

        DGLeagues.Left = 0
        DGLeagues.Width = IWidth
        ' The grid takes all the height left between the selector group and the button group. For
        ' example, 600 - (80 + 60) = 460.
        DGLeagues.Height = IHeight - (DGLeagues.Top + grpbtnLeagues.Height + 0)


        '-----------------------------------------------------
        ' Set up the Button Groupbox (GRPBtnX) at the bottom
        '-----------------------------------------------------
        grpbtnLeagues.Left = (IWidth - grpbtnLeagues.Width) \ 2
        grpbtnLeagues.Top = DGLeagues.Top + DGLeagues.Height + 0

    End Sub
    Private Sub LeaguesTab_Click(sender As Object, e As EventArgs) Handles LeaguesTab.Click

        initLeagues()

    End Sub
    Private Sub btnDeleteLeaguesAllDisplayed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteLeaguesAllDisplayed.Click

        Dim Row As DataRow
        Dim IRowNo As Integer = -1        ' Pickup the row number
        Dim ITot As Integer                 ' # Actually deleted

        If MessageBox.Show("Delete all Leagues in the current Display List?", "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ITot = 0
            ' Row.Item(0) must hold the item ID, so the ID has to stay the first column of the
            ' grid fields.
            For Each Row In TblLeagues.Rows
                IRowNo += 1
                IDNoLeagues = CInt(Row.Item(0))
                ' Only items that ChkRemove actually removes are counted, so the total shown can
                ' be smaller than the number of displayed rows.
                If clsGlobals.XLeagues.ChkRemove(IDNoLeagues) Then ITot += 1
            Next
            ' Games and Assignments are marked changed as well as Leagues, since removing Leagues
            ' affects those lists too.
            clsGlobals.blnLeaguesChanged = True
            clsGlobals.blnGamesChanged = True
            clsGlobals.blnAsssChanged = True
            InitItemsTables()
            If ITot > 0 Then
                MessageBox.Show(ITot.ToString & " Leagues Deleted.", "Leagues Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub
    Private Sub LeaguesTab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeaguesTab.Enter
    End Sub
    Private Sub btnShowAllLeagues_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShowAllLeagues.Click
        ShowAllLeagues()
    End Sub
    Public Sub ShowAllLeagues()
        ' Set all the selectors back to <ALL> and reload the grid
        Cursor.Current = Cursors.WaitCursor
        ' Index 0 must be the ALL entry, or this does not show every League.
        ddlLeaguesLeague.SelectedIndex = 0
        If ILoadedLeagues = 1 Then
            LoadTableLeagues()
        End If
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub DGLeagues_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGLeagues.ColumnHeaderMouseClick
        ' Remember the sort column and direction for the next reload
        strSortKeyLeagues = TblLeagues.Columns(e.ColumnIndex).ToString
        ' Indexed by the SortOrder value (None = 0, Ascending = 1, Descending = 2), so strSortSql
        ' needs entries at those three positions.
        strSortDirLeagues = strSortSql(DGLeagues.SortOrder)
    End Sub
    Private Sub btnDeleteLeaguesAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteLeaguesAll.Click
        Dim strMsg As String

        ' The collection count is taken less one, as in the Videos title. When the grid shows a
        ' different number, the prompt warns that hidden Leagues are deleted too.
        If DGLeagues.RowCount <> clsGlobals.XLeagues.oItems.Count - 1 Then
            strMsg = "Delete all Leagues (Including Undisplayed Leagues)?"
        Else
            strMsg = "Delete all Leagues?"
        End If
        If MessageBox.Show(strMsg, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            clsGlobals.XLeagues.DeleteAllItems()
            clsGlobals.blnLeaguesChanged = True
            clsGlobals.blnGamesChanged = True
            clsGlobals.blnAsssChanged = True
            InitItemsTables()
            MessageBox.Show("All Leagues Deleted.", "Leagues Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region ' Leagues Tab Code


#End Region ' Leagues Tab

#Region "Videos Tab "

#Region "Videos Tab Declarations"

#End Region ' Videos Tab Declarations


#Region "Videos Tab Code"

    Public Sub LoadSelectorsVideos()
        ' Load the Selector dropdowns.  Others don't have any complicated selectors.
        Try

            ' Selector loading is unguarded while this is 0. LoadCombo can change the selected
            ' index, and LoadTableVideos ends by calling this method, so each would keep calling
            ' the other.
            ILoadedVideos = 0              ' So that calling loadtableGames won't happen
            NumCombos = 2                  ' Number of Selector drop downs associated with DG (can be different than # in RS_PickLists due to Levels).  Use this to dimension following arrays

            ' ReDim (2) gives slots 0 to 2. Slot 0 is left unused so that index 1 is Type and
            ' index 2 is Rating.
            ReDim ActualFldNames(NumCombos)        ' The actual field that gets loaded in that combo

            ReDim ddlSelectDropDowns(NumCombos)     ' Name of the Combo corresponding to ActualfldName


            ddlSelectDropDowns(1) = ddlVidType
            ddlSelectDropDowns(2) = ddlVidRating
            ActualFldNames(1) = "Vid_Url"
            ActualFldNames(2) = "Rating"

            ' Load the Combo boxes 
            Frm = " From RS_Videos V "

            ' This ends in a dangling "and", so it only works as input to GetCmbWhr and not as a
            ' finished Where clause.
            Whr = " V.Chp_ID=" & clsGlobals.Chp_ID.ToString & " and "

            '----------------------
            ' Type
            '----------------------
            Sql = "Select Distinct Vid_Url " & Frm & GetCmbWhr(ddlVidType, ActualFldNames(1), Whr)
            clsGlobals.LoadCombo(ddlVidType, Sql, "Vid_Url", 1)

            '----------------------
            ' Rating
            '----------------------
            Sql = "Select Distinct Rating " & Frm & GetCmbWhr(ddlVidRating, ActualFldNames(2), Whr)
            clsGlobals.LoadCombo(ddlVidRating, Sql, "Rating", 1)

            'Set up for changes to form changes happen automatically.  Otherwise, it would take another event hanlder to make them.
            ILoadedVideos = 1                       ' So that calling loadtableGames can happen

        Catch ex As Exception
            MessageBox.Show("LoadSelectors Videos Exception: " & ex.Message)
        End Try


    End Sub

    Private Sub LoadTableVideos()
        ' Load the DG with the entries that match the selectors

        Try


            Sel = (New clsVideo).GridFlds(False)
            Frm = " From RS_Videos V "


            '--------------------------------------
            '  Build the Where Clause:  Filter by the Video selectors and then by ChpID
            '-------------------------------------
            Whr = "Where Vid_ID <> 0 "                ' Dummy for the nonce

            ' From the Video Selectors
            If Not ddlVidType.Text = "ALL" Then
                ' Single quotes are doubled so that a value containing an apostrophe still closes
                ' its SQL string literal correctly.
                Whr &= " and Vid_Url='" & ddlVidType.Text.Replace("'", "''") & "' "
            End If

            If Not ddlVidRating.Text = "ALL" Then
                Whr &= " and Rating='" & ddlVidRating.Text.Replace("'", "''") & "' "
            End If

            ' An empty key, or the org-type caption that Label30 shows, falls back to the default
            ' VID sort.
            If strSortKeyVideos.Length = 0 Or strSortKeyVideos = clsGlobals.DBPrefs.strOrgType Then strSortKeyVideos = "VID"
            
            ' The VID column is sorted through V.DID.
            If strSortKeyVideos = "VID" Then strSortKeyVideos = "V.DID"
            Whr &= " and V.Chp_ID=" & clsGlobals.Chp_ID.ToString
            '----------------------------------------
            '  Complete the SQL 
            '----------------------------------------
            Ord = " Order by " & strSortKeyVideos & strSortDirVideos
            Sql = Sel & Frm & Whr
            ' The Order by is added only when the key text appears in the select list. Any other
            ' key leaves the rows in the order the database returns them.
            If Sel.Contains(strSortKeyVideos) Then Sql &= Ord

            '---------------------
            ' Fill the DGITems Datatable
            '---------------------
            DGVideos.DataBindings.Clear()
            ' Both groups use the same colour (255, 224, 192) so the Videos tab stands out from
            ' the others.
            grpBtnVideos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
            grpSelVideos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
            TblVideos = clsGlobals.Dbo.GetTab(Sql, "Videos")
            DGVideos.DataSource = TblVideos
            Call SetGridColors()

            '----------------------------------
            ' Stick the Title under the grid 
            '----------------------------------
            lblVideosGridTitle.Text = "Videos  (" & TblVideos.Rows.Count.ToString & " / " & (clsGlobals.XVideos.oItems.Count - 1).ToString & ")"

            'Stick # in Tab label
            VideosTab.Text = "Videos  (" & (clsGlobals.XVideos.oItems.Count - 1).ToString & ")"

            Label30.Text = clsGlobals.DBPrefs.strOrgType
            DGVideos.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGVideos.AutoResizeColumns()

            'Make sure the 1st row is selected
            If DGVideos.RowCount > 0 Then DGVideos.Rows(0).Selected = True
            ' These column names must be in GridFlds. A missing one throws and ends up in the
            ' Catch above.
            ' The Access table spells it VID_ID; the grid (on Mono) matches names case-sensitively.
            DGVideos.Columns(TblVideos.Columns("Vid_ID").ColumnName).Visible = clsGlobals.bAdminShowActualIDs
            DGVideos.Columns("VID").Visible = clsGlobals.DBPrefs.bShowIDs

        Catch ex As Exception
            ' Clearing the key means the next load falls back to the VID sort, so a bad sort
            ' column cannot keep failing every reload.
            strSortKeyVideos = ""      '  Try clear sort field 
            MessageBox.Show("AllList LoadTableVideos Problem: " & ex.Message)
        End Try
        DGVideos.RowHeadersVisible = True

        ' Runs after every table load, even a failed one. ILoadedVideos is 0 during it, so the
        ' combo changes it makes do not load the table again.
        LoadSelectorsVideos()                   ' Load the Selection Lists 

    End Sub

    Sub initVideos()

        If clsGlobals.blnVideosChanged Then
            LoadSelectorsVideos()
            LoadTableVideos()
        End If
        ' Cleared even when nothing was reloaded, so the next tab click does no work until
        ' something sets the flag again.
        clsGlobals.blnVideosChanged = False        'Even though it might not have, just so it will only be called when necessary.
    End Sub

    Private Sub DGVideos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DGVideos.Click
        GetIDNo(DGVideos, IDNoVideos)
    End Sub

    Private Sub DGVideos_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGVideos.CurrentCellChanged
        GetIDNo(DGVideos, IDNoVideos)
    End Sub

    Private Sub btnDisplayVideos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDisplayVideos.Click, DGVideos.DoubleClick
        ' Display the selected Videos in a form
        Dim f As New clsVideo

        GetIDNo(DGVideos, IDNoVideos)
        ' An ID of 0 means no row is selected, so only InitTables runs.
        If IDNoVideos <> 0 Then
            f.ItemID = IDNoVideos
            f.Show(f.ItemID)
        End If

        InitTables()

    End Sub

    Private Sub btnDeleteVideos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteVideos.Click
        'Determine the selected item
        Dim xVideo As New clsVideo

        GetIDNo(DGVideos, IDNoVideos)
        If clsGlobals.GetVideo(IDNoVideos, xVideo) = False Then
            MessageBox.Show("No Video is currently selected.", "No Video selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If xVideo.IsOkToRemoveFromDB(True) = False Then Exit Sub ' Ask here

        clsGlobals.XVideos.Remove(IDNoVideos)
        clsGlobals.blnVideosChanged = True
        clsGlobals.blnGamesChanged = True
        clsGlobals.blnAsssChanged = True
        InitItemsTables()

    End Sub

    Private Sub btnAddVideos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddVideos.Click
        ' Add a new item to the Videos menu 
        Dim f As New clsVideo

        ' Assign an ItemID to the new Video.
        f.ItemID = 0
        ' ItemID 0 opens the form for a new Video, as in the League add handler.
        f.Show(f.ItemID)
        ' Parms here same as clickin the Add LEague button 
        InitTables()

    End Sub
    Private Sub cmbVideoNameVideos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlVidType.SelectedIndexChanged

        If ILoadedVideos = 1 Then
            LoadTableVideos()
        End If
    End Sub
    Private Sub cmbSchClubVideos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlVidRating.SelectedIndexChanged

        If ILoadedVideos = 1 Then
            LoadTableVideos()
        End If
    End Sub

    Private Sub ScreenSetupVideos()

        'Form is allways set to max sizr and cannot be dragged smaller (minimum size = startup size)
        ' Had grpbtnItems on bottom of form, btnShowAllItems on left of grpbtnItems, grpSelItems on top.
        ' These controls now are all moved to TC and are manipulated within it.


        ' Set up the controls on the form

        '------------------------------------
        ' Set up the grpSelX at the top
        '------------------------------------

        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height

        grpSelVideos.Left = 0
        grpSelVideos.Top = 0
        grpSelVideos.Width = IWidth

        '-----------------------------------------------------
        ' Set up the Main Grid.  At the top left below the Selectors
        '-----------------------------------------------------
        DGVideos.Left = 0
        DGVideos.Top = grpSelVideos.Top + grpSelVideos.Height

        DGVideos.Left = 0
        DGVideos.Width = IWidth
        DGVideos.Height = IHeight - (DGVideos.Top + grpBtnVideos.Height + 0)


        '-----------------------------------------------------
        ' Set up the Button Groupbox (GRPBtnX) at the bottom
        '-----------------------------------------------------
        grpBtnVideos.Left = (IWidth - grpBtnVideos.Width) \ 2
        grpBtnVideos.Top = DGVideos.Top + DGVideos.Height + 0

    End Sub
    Private Sub VideosTab_Click(sender As Object, e As EventArgs) Handles VideosTab.Click

        initVideos()

    End Sub
    Private Sub btnDeleteVideosAllDisplayed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteVideosAllDisplayed.Click

        Dim Row As DataRow
        Dim IRowNo As Integer = -1        ' Pickup the row number
        Dim ITot As Integer                 ' # Actually deleted

        If MessageBox.Show("Delete all Videos in the current Display List?", "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ITot = 0
            ' Row.Item(0) must be Vid_ID, the first grid field. Rows that ChkRemove declines are
            ' skipped and not counted.
            For Each Row In TblVideos.Rows
                IRowNo += 1
                IDNoVideos = CInt(Row.Item(0))
                If clsGlobals.XVideos.ChkRemove(IDNoVideos) Then ITot += 1
            Next
            ' Games and Assignments are flagged along with Videos, as for Leagues.
            clsGlobals.blnVideosChanged = True
            clsGlobals.blnGamesChanged = True
            clsGlobals.blnAsssChanged = True
            InitItemsTables()
            If ITot > 0 Then
                MessageBox.Show(ITot.ToString & " Videos Deleted.", "Videos Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub
    Private Sub VideosTab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles VideosTab.Enter
    End Sub
    Private Sub btnShowAllVideos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShowAllVideos.Click
        ShowAllVideos()
    End Sub
    Public Sub ShowAllVideos()
        ' Set all the selectors back to <ALL> and reload the grid
        Cursor.Current = Cursors.WaitCursor
        ' Index 0 must be the ALL entry, matching the "ALL" text test in LoadTableVideos.
        ddlVidType.SelectedIndex = 0
        ddlVidRating.SelectedIndex = 0
        If ILoadedVideos = 1 Then
            LoadTableVideos()
        End If
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub DGVideos_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGVideos.ColumnHeaderMouseClick
        ' Remember the sort column and direction for the next reload
        strSortKeyVideos = TblVideos.Columns(e.ColumnIndex).ToString
        ' This column is sorted by a combined expression rather than by its own name.
        If strSortKeyVideos = "SchClubName" Then
            strSortKeyVideos = "SchClubName+RS_Videos.GameVideo"
        End If
        strSortDirVideos = strSortSql(DGVideos.SortOrder)
    End Sub
    Private Sub btnDeleteVideosAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteVideosAll.Click
        Dim strMsg As String

        ' Same count rule as for Leagues: a grid showing fewer than Count - 1 rows gets the
        ' "Including Undisplayed" prompt.
        If DGVideos.RowCount <> clsGlobals.XVideos.oItems.Count - 1 Then
            strMsg = "Delete all Videos (Including Undisplayed Videos)?"
        Else
            strMsg = "Delete all Videos?"
        End If
        If MessageBox.Show(strMsg, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            clsGlobals.XVideos.DeleteAllItems()
            clsGlobals.blnVideosChanged = True
            clsGlobals.blnGamesChanged = True
            clsGlobals.blnAsssChanged = True
            InitItemsTables()
            MessageBox.Show("All Videos Deleted.", "Videos Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region ' Videos Tab Code

#End Region ' Videos Tab

#Region "Shared Leagues / Videos  Subs"


#End Region ' Shared Leagues / Videos Subs

    Private Sub btnCreateTeams_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCreateTeams.Click
        ' Teams can only be created once there is something to contain them
        If clsGlobals.XSchClubs.oItems.Count > 1 Then
            Dim f As New formCreateTeams
            f.ShowDialog()
            Exit Sub
        End If
        MessageBox.Show("No " & clsGlobals.DBPrefs.strOrgTypes & " have been defined yet." & vbCrLf & "This menu item creates teams for the currently defined " & clsGlobals.DBPrefs.strOrgTypes & ".  First define the " & clsGlobals.DBPrefs.strOrgTypes & " to contain the teams.", "No " & clsGlobals.DBPrefs.strOrgTypes & " defined to contain the Teams.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub btnCreateGames_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCreateGames.Click
        Dim f As New formCreateGames
        f.ShowDialog()
    End Sub
    Private Sub btnSetAssignments_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetAssignments.Click
        Dim f As New formSetAssignments
        f.ShowDialog()
    End Sub
    Private Sub ddlGamesOnOrAfter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlGamesOnOrAfter.SelectedIndexChanged
        ' Keep the Assignments selectors in step with the Games selectors
        If ILoadedGames = 1 Then
            ' Setting the other combo fires its handler once. That handler sets this combo to the
            ' index it already has, which raises no further event, so the echo stops.
            ddlAsssOnOrAfter.SelectedIndex = ddlGamesOnOrAfter.SelectedIndex
            chkAsssHomeOnly.Checked = chkGamesHomeOnly.Checked
            FixHomeOnly(ddlGamesTeam)
            LoadTableAsss()
            LoadTableGames(False)
        End If
    End Sub
    Private Sub ddlAsssOnOrAfter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlAsssOnOrAfter.SelectedIndexChanged
        ' Keep the Games selectors in step with the Assignments selectors
        If ILoadedAsss = 1 Then
            ' Same loop-stopping rule as the Games handler: the second assignment repeats an
            ' unchanged index.
            ddlGamesOnOrAfter.SelectedIndex = ddlAsssOnOrAfter.SelectedIndex
            chkGamesHomeOnly.Checked = chkAsssHomeOnly.Checked
            FixHomeOnly(ddlAsssTeam)
            LoadTableGames(False)
            LoadTableAsss()
        End If
    End Sub
    Private Sub cmbFunctionsTeams_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbFunctionsTeams.SelectedIndexChanged
        If ILoadedTeams = 1 Then
            LoadTableTeams()
        End If
    End Sub
    Private Sub btnShowAllAsss_CursorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles btnShowAllAsss.CursorChanged
    End Sub

End Class
