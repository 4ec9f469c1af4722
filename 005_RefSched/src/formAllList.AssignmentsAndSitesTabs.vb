' Handles the Assignments, Sites and Leagues tabs of formAllList, where drop-down selectors filter
' a grid of records and buttons open, clear or delete them. The Sites and Leagues loaders build a
' SQL string from the selector texts, fill a DataTable through Dbo.GetTab, bind it to the grid and
' then reload their selectors. The blnXChanged flags defer reloading until the tab is clicked. The
' ILoadedX flags, set to 0 during programmatic updates, stop the selector handlers from reloading
' at the wrong time. Changes on the Assignments tab are also copied to the matching Games-tab
' selectors and sort settings.
Imports System.ComponentModel
Imports GenSubs.clsGlobalSubsAndFuncs
Imports GenSubs.clsImportXL

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form


#Region "Assignments"
    Private Sub DGAsss_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGAsss.RowEnter

    End Sub
    Private Sub DGAsss_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Reloads the Assignments grid only when blnAsssChanged is set, then clears the flag, so
    ''' repeated tab clicks with no edits cost nothing.
    ''' </summary>
    Public Sub initAsss()
        If (blnAsssChanged) Then
            LoadTableAsss()
        End If
        blnAsssChanged = False
    End Sub
    Private Sub DGAsss_Click(sender As Object, e As EventArgs)

        GetIDNo(DGAsss, IDNoAsss)

    End Sub
    ''' <summary>
    ''' Refreshes IDNoAsss from the grid on every move of the current cell, so the buttons act on
    ''' the row the user last landed on.
    ''' </summary>
    Private Sub DGAsss_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGAsss.CurrentCellChanged
        GetIDNo(DGAsss, IDNoAsss)

    End Sub
    ''' <summary>
    ''' Opens the assignment editor for the selected row only when its ID is non-zero. InitTables
    ''' runs afterwards in either case so the grids show any edits.
    ''' </summary>
    Private Sub btnDisplayAsss_Click(sender As Object, e As EventArgs) Handles btnDisplayAsss.Click, DGAsss.DoubleClick

        Try
            Dim S As New clsAss

            GetIDNo(DGAsss, IDNoAsss)
            If ((IDNoAsss) <> 0) Then
                S.ItemID = IDNoAsss
                S.Show(S.ItemID)
            End If
            InitTables()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Unexpected Exception: " & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    ''' <summary>
    ''' With one or more rows selected, their IDs are collected first and then cleared one by one.
    ''' Without a selection, it falls back to the current-cell ID through GetIDNo.
    ''' </summary>
    Private Sub btnClearAsss_Click(sender As Object, e As EventArgs) Handles btnClearAsss.Click

        Dim S As New clsAss
        Dim Lst As ArrayList

        If DGAsss.SelectedRows.Count > 0 Then
            Lst = New ArrayList
            Lst.Clear()
            ' Column 0 of each row holds the assignment ID. The IDs are copied into Lst before any
            ' clearing because ClearAss reloads the tables, which changes the grid's rows.
            For Each r As DataGridViewRow In DGAsss.SelectedRows
                Lst.Add(Convert.ToInt32(r.Cells(0).Value.ToString))
            Next r
            ' The loop variable is IDNoAsss itself, so after the loop it holds the last ID
            ' processed. A set blnEECancel stops the remaining clears in the batch.
            For Each IDNoAsss In Lst
                ClearAss(IDNoAsss)
                If blnEECancel Then
                    Exit Sub
                End If
            Next
        Else
            GetIDNo(DGAsss, IDNoAsss)
            ClearAss(IDNoAsss)
        End If

    End Sub
    ''' <summary>
    ''' The parameter shadows the form-level IDNoAsss. GetAss fills A and returns False when nothing
    ''' matches, for example when the ID is 0, which shows the no-selection message.
    ''' </summary>
    Private Sub ClearAss(IDNoAsss As Integer)
        If (Not GetAss(IDNoAsss, A)) Then
            MessageBox.Show("No Assignment is currently selected.", "No Assignment selected.",
                             MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If (AskYesNoCancel("Clear the Assignment: " & A.Text & "?", "Clear the Assignment?", True)) Then
            A.Clear()
            A.SavetoDB()
            ' Clearing an assignment also affects the Games view, so both changed flags are set
            ' before InitTables rebuilds the grids.
            blnGamesChanged = True
            blnAsssChanged = True
            InitTables()
        End If

    End Sub
    Private Sub btnAddAsss_Click(sender As Object, e As EventArgs)

        Dim S As New clsAss
        S.ItemID = 0
        S.Show(S.ItemID)
        InitTables()

    End Sub
    Private Sub cmb_Asss_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
        ddlAsssDate.SelectedIndexChanged, ddlAsssGame_ID.SelectedIndexChanged,
        ddlAsssRef.SelectedIndexChanged, ddlAsssSchClub.SelectedIndexChanged,
        ddlAsssStatus.SelectedIndexChanged, ddlAsssTeam.SelectedIndexChanged,
        ddlAsssTeamType.SelectedIndexChanged, ddlAsssGameSite.SelectedIndexChanged,
        ddlAsssGameType.SelectedIndexChanged, cmbFunctionsAsss.SelectedIndexChanged

        ' Ignores selector changes until ILoadedAsss is 1, so filling or resetting the combos does
        ' not start a reload for each item.
        If ((ILoadedAsss) <> 1) Then Exit Sub

        Dim C As ComboBox = CType(sender, ComboBox)

        FixHomeOnly(C)
        ' ILoadedGames is held at 0 while the Games selectors are changed to match, so the single
        ' LoadTableGames call at the end refreshes the Games grid once.
        ILoadedGames = 0
        If ((C Is ddlAsssGame_ID)) Then
            ' Copies the text only when the Games list offers the same value, so the Games filter
            ' never holds a value it cannot show.
            If ddlGamesGame_ID.Items.Contains(ddlAsssGame_ID.Text) Then
                ddlGamesGame_ID.Text = ddlAsssGame_ID.Text
            End If
        ElseIf ((C Is ddlAsssSchClub)) Then
            If ddlGamesSchClub.Items.Contains(ddlAsssSchClub.Text) Then
                ddlGamesSchClub.Text = ddlAsssSchClub.Text
            End If
        ElseIf ((C Is ddlAsssTeamType)) Then
            If ddlGamesTeamType.Items.Contains(ddlAsssTeamType.Text) Then
                ddlGamesTeamType.Text = ddlAsssTeamType.Text
            End If
        ElseIf ((C Is ddlAsssTeam)) Then
            If ddlGamesTeam.Items.Contains(ddlAsssTeam.Text) Then
                ddlGamesTeam.Text = ddlAsssTeam.Text
            End If
        ElseIf ((C Is ddlAsssDate)) Then
            ' The chosen date is kept in curGameDateSel before the copy, whether or not the Games
            ' date list contains it.
            curGameDateSel = ddlAsssDate.Text
            If ddlGamesDate.Items.Contains(ddlAsssDate.Text) Then
                ddlGamesDate.Text = ddlAsssDate.Text
            End If
        ElseIf ((C Is ddlAsssGameSite)) Then
            If ddlGamesGameSite.Items.Contains(ddlAsssGameSite.Text) Then
                ddlGamesGameSite.Text = ddlAsssGameSite.Text
            End If
        ElseIf ((C Is ddlAsssStatus)) Then
            If ddlGamesStatus.Items.Contains(ddlAsssStatus.Text) Then
                ddlGamesStatus.Text = ddlAsssStatus.Text
            End If
        ElseIf ((C Is ddlAsssRef)) Then
            If ddlGamesRef.Items.Contains(ddlAsssRef.Text) Then
                ddlGamesRef.Text = ddlAsssRef.Text
            End If
        ElseIf ((C Is ddlAsssGameType)) Then
            If ddlGamesGameType.Items.Contains(ddlAsssGameType.Text) Then
                ddlGamesGameType.Text = ddlAsssGameType.Text
            End If
        End If
        ILoadedGames = 1
        LoadTableAsss()
        LoadTableGames(False)

    End Sub
    ''' <summary>
    ''' Stacks the selector group, the grid and the button group to fill the tab. It uses IWidth and
    ''' IHeight as already set, whereas ScreenSetupSites reads them from TC first.
    ''' </summary>
    Private Sub ScreenSetupAsss()
        grpSelAsss.Left = 0
        grpSelAsss.Top = 0
        grpSelAsss.Width = IWidth
        DGAsss.Left = 0
        DGAsss.Top = grpSelAsss.Top + grpSelAsss.Height
        DGAsss.Width = IWidth
        ' The grid takes the height left between the selectors and the buttons. For example,
        ' IHeight 600, a selector group 80 high and a button group 50 high give Top 80 and Height
        ' 470, with the buttons at Top 550.
        DGAsss.Height = IHeight - (DGAsss.Top + grpBtnAsss.Height + 0)
        ' Centres the button group horizontally. For example, IWidth 1000 and a group width of 400
        ' give Left 300.
        grpBtnAsss.Left = (IWidth - grpBtnAsss.Width) \ 2
        grpBtnAsss.Top = DGAsss.Top + DGAsss.Height + 0
    End Sub
    Private Sub AsssTab_Click(sender As Object, e As EventArgs) Handles AsssTab.Click
        initAsss()
    End Sub
    Private Sub btnClearAsssAll_Click(sender As Object, e As EventArgs) Handles btnClearAsssAll.Click

        Dim S As New clsAss
        Dim Msg As String

        ' oItems.Count - 1 is treated as the total number of assignments. For example, with Count
        ' 41 and 12 rows shown, 12 <> 40, so the prompt warns that undisplayed assignments are
        ' cleared too.
        If DGAsss.RowCount <> XAsss.oItems.Count - 1 Then
            Msg = "Clear all Assignments (Including Undisplayed Assignments)?"
        Else
            Msg = "Clear all Assignments?"
        End If
        If System.Windows.Forms.MessageBox.Show(Msg, "Delete Confirm.", MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            XAsss.ClearAllItems()
            blnGamesChanged = True
            blnAsssChanged = True
            InitTables()
            MessageBox.Show("All Assignments Cleared.", "Assignments Cleared.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub DGAsss_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGAsss.ColumnHeaderMouseClick

        ' Clicks on columns beyond strColumnsAsss are ignored. Otherwise the column's entry
        ' becomes the SQL sort key.
        If (e.ColumnIndex > strColumnsAsss.Length - 1) Then
            Exit Sub
        Else
            strSortKeyAsss = strColumnsAsss(e.ColumnIndex).ToString
        End If
        ' GameDate sorting is done in SQL. The direction is toggled by hand, copied to the Games
        ' settings, and both tables are reloaded so the two tabs stay in the same order.
        If strSortKeyAsss.Contains("GameDate") Then
            If strSortDirAsss = " Asc" Then
                strSortDirAsss = " Desc"
            Else
                strSortDirAsss = " Asc"
            End If
            strSortKeyGames = strSortKeyAsss
            strSortDirGames = strSortDirAsss
            LoadTableAsss()
            LoadTableGames(False)
        Else
            ' Other columns take their direction from the grid's own SortOrder, mapped through
            ' strSortSql. The Games grid is sorted in memory only when it has a column with the
            ' same name.
            strSortDirAsss = strSortSql(CType(DGAsss.SortOrder, Integer))
            If (DGGames.Columns.Contains(DGAsss.Columns(e.ColumnIndex).Name)) Then
                strSortKeyGames = strSortKeyAsss
                strSortDirGames = strSortDirAsss
                ' IIf returns Object, so the result is cast back to ListSortDirection. " Asc" and
                ' " Desc" are trimmed and lowercased before the comparison.
                DGGames.Sort(DGGames.Columns(DGAsss.Columns(e.ColumnIndex).Name), CType(IIf(strSortDirAsss.Trim.ToLower = "asc", ListSortDirection.Ascending, ListSortDirection.Descending), ListSortDirection))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts on TblAsss, the rows the current filters loaded, rather than on every assignment. J
    ''' counts the cleared rows for the closing message.
    ''' </summary>
    Private Sub btnClearAsssAllDisplayed_Click(sender As Object, e As EventArgs) Handles btnClearAsssAllDisplayed.Click

        Dim S As New clsAss
        Dim R As DataRow
        Dim I As Integer = -1
        Dim J As Integer

        If System.Windows.Forms.MessageBox.Show("Clear all Assignments in the current Display List?",
                                             "Clear Confirm.", MessageBoxButtons.YesNo,
                                             MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            For Each R In TblAsss.Rows
                I += 1
                ' Column 0 of each DataRow is the assignment ID. It is written to IDNoAsss, so
                ' afterwards the field holds the last row's ID.
                IDNoAsss = CInt(R(0))
                GetAss(IDNoAsss, S)
                S.Clear()
                S.SavetoDB()
                J += 1
            Next
            blnGamesChanged = True
            blnAsssChanged = True
            InitTables()
            If J > 0 Then
                MessageBox.Show(J.ToString & " Assignments Cleared.", "Assignments Cleared.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets every selector back to index 0 and turns Home-only off. Each change can raise the
    ''' selector handler, and the final LoadTableAsss also covers the case where no index changed.
    ''' </summary>
    Private Sub btnShowAsss_Click(sender As Object, e As EventArgs) Handles btnShowAllAsss.Click

        Cursor.Current = Cursors.WaitCursor

        ddlAsssGame_ID.SelectedIndex = 0
        ddlAsssStatus.SelectedIndex = 0
        ddlAsssDate.SelectedIndex = 0
        ddlAsssRef.SelectedIndex = 0
        ddlAsssSchClub.SelectedIndex = 0
        ddlAsssTeamType.SelectedIndex = 0
        ddlAsssTeam.SelectedIndex = 0
        ddlAsssGameSite.SelectedIndex = 0
        ddlAsssGameType.SelectedIndex = 0
        cmbFunctionsAsss.SelectedIndex = 0
        chkAsssHomeOnly.Checked = False

        If ((ILoadedAsss) = 1) Then
            LoadTableAsss()
        End If
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Home-only is copied to the Games tab together with the on-or-after choice. FixHomeOnly then
    ''' adjusts the team selector before both grids reload.
    ''' </summary>
    Private Sub chkAsssHomeOnly_CheckedChanged(sender As Object, e As EventArgs) Handles chkAsssHomeOnly.CheckedChanged
        If ((ILoadedAsss) = 1) Then
            ddlGamesOnOrAfter.SelectedIndex = ddlAsssOnOrAfter.SelectedIndex
            chkGamesHomeOnly.Checked = chkAsssHomeOnly.Checked
            FixHomeOnly(ddlAsssTeam)
            LoadTableAsss()
            LoadTableGames(False)
        End If
    End Sub

#End Region

#Region "Sites"

    ''' <summary>
    ''' ILoadedSites is 0 while the combos are refilled, so the two SelectedIndexChanged handlers,
    ''' which need it to be 1, do not call LoadTableSites in the middle. The catch leaves it at 0 if
    ''' loading fails.
    ''' </summary>
    Public Sub LoadSelectorsSites()

        Try
            ILoadedSites = 0
            NumCombos = 2
            ' ReDim sets the upper bound, so both arrays run from 0 to NumCombos. Slot 0 is
            ' unused, and slots 1 and 2 pair each combo with its database field.
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)
            ddlSelectDropDowns(1) = ddlSitesSchClub
            ddlSelectDropDowns(2) = ddlSitesSiteType
            ActualFldNames(1) = "SchClubName"
            ActualFldNames(2) = "GameSite"
            Frm = " From (RS_Sites Si left join RS_SchClubs S on Si.SchClub_ID=S.SchClub_ID) "
            Whr = " Si.Chp_ID=" & Chp_ID.ToString & " and "
            ' The left join keeps sites with no club, and SqlNvl lists those sites under the label
            ' 'General GameSites'. GetCmbWhr adds the filter condition after the Chp_ID clause,
            ' which already ends in "and".
            Sql = "Select Distinct " & Dbo.SqlNvl("SchClubName", "'General GameSites'", "SchClubName") & ", S.SchClub_ID " & Frm &
                  GetCmbWhr(ddlSitesSchClub, ActualFldNames(1), Whr)
            LoadCombo(ddlSitesSchClub, Sql, "SchClubName", 1)
            ' The 'General GameSites' label has no club name to filter on, so the site list is
            ' limited to Si.SchClub_ID=0 instead.
            If ddlSitesSchClub.Text = "General GameSites" Then
                Sql = "Select Distinct GameSite " & Frm & "Where " & Whr & "Si.SchClub_ID=0 "
            Else
                Sql = "Select Distinct GameSite " & Frm &
                    GetCmbWhr(ddlSitesSiteType, ActualFldNames(2), Whr)
            End If
            LoadCombo(ddlSitesSiteType, Sql, "GameSite", 1)
            ILoadedSites = 1
        Catch ex As Exception
            MessageBox.Show("LoadSelectors Sites Exception: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Each filter is skipped when its combo reads "ALL". Single quotes in the selected text are
    ''' doubled so the value stays one SQL string literal.
    ''' </summary>
    Private Sub LoadTableSites()
        Try
            ' The club column is aliased as DBPrefs.strOrgType, so clicking its header gives that
            ' name as the sort key. The check below turns it back into the default club-then-site
            ' order.
            Sel = "Select Si.Site_ID, Si.DID as SID, " & Dbo.SqlNvl("S.SchClubName", "'General GameSites'", DBPrefs.strOrgType) & ",GameSite, GameSiteAddress "
            Frm = " From (RS_Sites Si left join RS_SchClubs S on Si.SchClub_ID=S.SchClub_ID) "
            Whr = "Where Site_ID <> 0 "
            If ddlSitesSiteType.Text <> "ALL" Then
                Whr &= " and GameSite='" & ddlSitesSiteType.Text.Replace("'", "''") & "' "
            End If
            If ddlSitesSchClub.Text <> "ALL" Then
                If ddlSitesSchClub.Text = "General GameSites" Then
                    Whr &= " and " & Dbo.SqlIsNull("SchClubName")
                Else
                    Whr &= " and SchClubName='" & ddlSitesSchClub.Text.Replace("'", "''") & "' "
                End If
            End If
            If (strSortKeySites.Length = 0) Or (strSortKeySites = DBPrefs.strOrgType) Then
                strSortKeySites = "SchClubName+Si.GameSite"
            End If
            ' The grid column SID is an alias of Si.DID, so the key is changed to the real column
            ' name.
            If strSortKeySites = "SID" Then
                strSortKeySites = "Si.DID"
            End If
            Whr &= " and Si.Chp_ID=" & Chp_ID.ToString
            Ord = " Order by " & strSortKeySites & strSortDirSites
            Sql = Sel & Frm & Whr
            ' Order by is added only when the sort key appears verbatim in Sel, or is the default
            ' key; otherwise rows come back in database order.
            If Sel.Contains(strSortKeySites) OrElse strSortKeySites = "SchClubName+Si.GameSite" Then
                Sql &= Ord
            End If
            DGSites.DataBindings.Clear()
            grpBtnSites.BackColor = Color.FromArgb(255, 224, 192)
            grpSelSites.BackColor = Color.FromArgb(255, 224, 192)
            ' The new DataTable replaces the old binding. The title then shows displayed rows
            ' against the total, for example "Sites  (12 / 40)" when oItems.Count is 41.
            TblSites = Dbo.GetTab(Sql, "SchClubL1")

            DGSites.DataSource = TblSites

            SetGridColors()

            lblSitesGridTitle.Text = "Sites  (" & TblSites.Rows.Count.ToString & " / " & (XSites.oItems.Count - 1).ToString & ")"
            SitesTab.Text = "Sites  (" & (XSites.oItems.Count - 1).ToString & ")"
            Label30.Text = DBPrefs.strOrgType

            DGSites.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGSites.AutoResizeColumns()

            If DGSites.RowCount > 0 Then
                DGSites.Rows(0).Selected = True
            End If
            ' Site_ID is shown only with bAdminShowActualIDs, and the SID column follows
            ' DBPrefs.bShowIDs.
            DGSites.Columns("Site_ID").Visible = bAdminShowActualIDs
            DGSites.Columns("SID").Visible = DBPrefs.bShowIDs

        Catch ex As Exception
            ' A failed query resets the sort key, so the next load falls back to the default order
            ' instead of repeating the failing key.
            strSortKeySites = ""
            MessageBox.Show("AllList LoadTableSites Problem: " & ex.Message)
        End Try
        DGSites.RowHeadersVisible = True
        ' The selectors are rebuilt after every table load, whether or not the query succeeded.
        LoadSelectorsSites()

    End Sub

    ''' <summary>
    ''' Sites are reloaded only after blnSitesChanged has been set, for example by a delete. The
    ''' flag is cleared in any case.
    ''' </summary>
    Public Sub initSites()

        If (blnSitesChanged) Then
            LoadSelectorsSites()
            LoadTableSites()
        End If
        blnSitesChanged = False

    End Sub

    Private Sub DGSites_Click(sender As Object, e As EventArgs) Handles DGSites.Click

        GetIDNo(DGSites, IDNoSites)

    End Sub
    Private Sub DGSites_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGSites.CurrentCellChanged
        GetIDNo(DGSites, IDNoSites)
    End Sub

    Private Sub btnDisplaySites_Click(sender As Object, e As EventArgs) Handles btnDisplaySites.Click, DGSites.DoubleClick

        Dim S As New clsSite
        GetIDNo(DGSites, IDNoSites)
        If (IDNoSites <> 0) Then
            S.ItemID = IDNoSites
            S.Show(S.ItemID)
        End If
        InitTables()

    End Sub
    ''' <summary>
    ''' IsOkToRemoveFromDB(True) decides whether the site may go. After a removal the Sites, Games
    ''' and Assignments flags are all set, and InitItemsTables rebuilds the data.
    ''' </summary>
    Private Sub btnDeleteSites_Click(sender As Object, e As EventArgs) Handles btnDeleteSites.Click

        Dim S As New clsSite

        GetIDNo(DGSites, IDNoSites)
        If (Not GetSite(IDNoSites, S)) Then
            MessageBox.Show("No Site is currently selected.", "No Site selected.",
                             MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If (S.IsOkToRemoveFromDB(True)) Then
            XSites.Remove(IDNoSites)
            blnSitesChanged = True
            blnGamesChanged = True
            blnAsssChanged = True
            InitItemsTables()
        End If

    End Sub
    Private Sub btnAddSites_Click(sender As Object, e As EventArgs) Handles btnAddSites.Click

        Dim S As New clsSite
        S.ItemID = 0
        S.Show(S.ItemID)
        InitTables()

    End Sub
    ''' <summary>
    ''' Both site selectors reload the grid only when ILoadedSites is 1, which is never the case
    ''' while LoadSelectorsSites is filling them.
    ''' </summary>
    Private Sub cmbSiteNameSites_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlSitesSiteType.SelectedIndexChanged

        If ((ILoadedSites) = 1) Then
            LoadTableSites()

        End If

    End Sub
    Private Sub cmbSchClubSites_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlSitesSchClub.SelectedIndexChanged

        If ((ILoadedSites) = 1) Then
            LoadTableSites()
        End If

    End Sub
    ''' <summary>
    ''' Takes the usable area from the tab control's DisplayRectangle and lays out the controls with
    ''' the same stacking as ScreenSetupAsss.
    ''' </summary>
    Private Sub ScreenSetupSites()

        IWidth = Me.TC.DisplayRectangle.Width
        IHeight = Me.TC.DisplayRectangle.Height

        grpSelSites.Left = 0
        grpSelSites.Top = 0
        grpSelSites.Width = IWidth

        DGSites.Left = 0
        DGSites.Top = grpSelSites.Top + grpSelSites.Height
        DGSites.Left = 0
        DGSites.Width = IWidth
        DGSites.Height = IHeight - (DGSites.Top + grpBtnSites.Height + 0)
        grpBtnSites.Left = (IWidth - grpBtnSites.Width) \ 2
        grpBtnSites.Top = DGSites.Top + DGSites.Height + 0

    End Sub
    Private Sub SitesTab_Click(sender As Object, e As EventArgs) Handles SitesTab.Click
        initSites()
    End Sub
    ''' <summary>
    ''' Only the rows in TblSites are attempted. J counts the sites for which XSites.ChkRemove
    ''' returned True, so sites that were refused are not in the message.
    ''' </summary>
    Private Sub btnDeleteSitesAllDisplayed_Click(sender As Object, e As EventArgs) Handles btnDeleteSitesAllDisplayed.Click

        Dim R As DataRow
        Dim I As Integer = -1
        Dim J As Integer

        If System.Windows.Forms.MessageBox.Show("Delete all Sites in the current Display List?",
                                             "Delete Confirm.", MessageBoxButtons.YesNo,
                                             MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            For Each R In TblSites.Rows
                I += 1
                IDNoSites = CInt(R(0))
                If XSites.ChkRemove(IDNoSites) Then
                    J += 1
                End If
            Next
            blnSitesChanged = True
            blnGamesChanged = True
            blnAsssChanged = True
            InitItemsTables()
            If J > 0 Then
                MessageBox.Show(J.ToString & " Sites Deleted.", "Sites Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub
    Private Sub SitesTab_Enter(sender As Object, e As EventArgs) Handles SitesTab.Enter

    End Sub
    Private Sub btnShowAllSites_Click(sender As Object, e As EventArgs) Handles btnShowAllSites.Click

        ShowAllSites()

    End Sub
    ''' <summary>
    ''' Putting both selectors back to index 0 can already reload through their handlers. The
    ''' explicit reload makes sure the grid is refreshed at least once.
    ''' </summary>
    Public Sub ShowAllSites()

        Cursor.Current = Cursors.WaitCursor

        ddlSitesSiteType.SelectedIndex = 0
        ddlSitesSchClub.SelectedIndex = 0
        If ((ILoadedSites) = 1) Then
            LoadTableSites()
        End If
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Only records the sort key and direction and does not reload. The next LoadTableSites uses
    ''' them, and SchClubName becomes a club-then-site compound key.
    ''' </summary>
    Private Sub DGSites_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGSites.ColumnHeaderMouseClick

        strSortKeySites = TblSites.Columns(e.ColumnIndex).ToString
        If (strSortKeySites = "SchClubName") Then
            strSortKeySites = "SchClubName+RS_Sites.GameSite"
        End If
        strSortDirSites = strSortSql(CType(DGSites.SortOrder, Integer))
    End Sub
    Private Sub btnDeleteSitesAll_Click(sender As Object, e As EventArgs) Handles btnDeleteSitesAll.Click
        Dim Msg As String

        ' Uses the same displayed-against-total comparison as the Assignments clear-all to choose
        ' a prompt that mentions undisplayed sites.
        If DGSites.RowCount <> XSites.oItems.Count - 1 Then
            Msg = "Delete all Sites (Including Undisplayed Sites)?"
        Else
            Msg = "Delete all Sites?"
        End If
        If System.Windows.Forms.MessageBox.Show(Msg, "Delete Confirm.", MessageBoxButtons.YesNo,
                                            MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            XSites.DeleteAllItems()

            blnSitesChanged = True
            blnGamesChanged = True
            blnAsssChanged = True
            InitItemsTables()
            MessageBox.Show("All Sites Deleted.", "Sites Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
#End Region

#Region "Leagues"
    ''' <summary>
    ''' Follows the same pattern as LoadSelectorsSites with a single League combo. ILoadedLeagues is
    ''' 0 while the combo is filled.
    ''' </summary>
    Public Sub LoadSelectorsLeagues()

        Try
            ILoadedLeagues = 0
            NumCombos = 1
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)
            ddlSelectDropDowns(1) = ddlLeaguesLeague
            ActualFldNames(1) = "League"
            Frm = " From RS_Leagues L "
            Whr = " L.Chp_ID=" & Chp_ID.ToString & " and "
            Sql = "Select Distinct League " & Frm &
                  GetCmbWhr(ddlLeaguesLeague, ActualFldNames(1), Whr)
            LoadCombo(ddlLeaguesLeague, Sql, "League", 1)
            ILoadedLeagues = 1
        Catch ex As Exception
            MessageBox.Show("LoadSelectors Leagues Exception: " & ex.Message)
        End Try

    End Sub
    Private Sub LoadTableLeagues()

        Try
            ' SqlCurrency formats the two fee columns according to DBPrefs.bPayAsCurrency. They
            ' are aliased Default_Ref1_Pay and Default_Ref2N_Pay in the grid.
            Sel = "Select L.League_ID, L.DID as LID, League, " & Dbo.SqlCurrency("Ref1Fee", DBPrefs.bPayAsCurrency) & " as Default_Ref1_Pay, " & Dbo.SqlCurrency("Ref2Fee", DBPrefs.bPayAsCurrency) & " as Default_Ref2N_Pay "
            Frm = " From RS_Leagues L "
            Whr = "Where League_ID <> 0 "
            If ddlLeaguesLeague.Text <> "ALL" Then
                Whr &= " and League='" & ddlLeaguesLeague.Text.Replace("'", "''") & "' "
            End If
            ' The default key L.League passes the Sel.Contains check below because Sel contains
            ' "L.League_ID". LID is changed to its real column L.DID, which Sel also contains.
            If (strSortKeyLeagues.Length = 0) Then
                strSortKeyLeagues = "L.League"
            End If
            If strSortKeyLeagues = "LID" Then
                strSortKeyLeagues = "L.DID"
            End If
            Whr &= " and L.Chp_ID=" & Chp_ID.ToString
            Ord = " Order by " & strSortKeyLeagues & strSortDirLeagues
            Sql = Sel & Frm & Whr
            ' Order by is added only when the key text appears in Sel. Otherwise rows come back in
            ' database order.
            If Sel.Contains(strSortKeyLeagues) Then
                Sql &= Ord
            End If
            DGLeagues.DataBindings.Clear()
            grpbtnLeagues.BackColor = Color.White
            grpSelLeagues.BackColor = Color.White
            TblLeagues = Dbo.GetTab(Sql, "League")

            DGLeagues.DataSource = TblLeagues

            SetGridColors()

            ' The title shows displayed leagues against oItems.Count - 1. The tab caption shows
            ' only the total.
            lblLeaguesGridTitle.Text = "Leagues  (" & TblLeagues.Rows.Count.ToString & " / " & (XLeagues.oItems.Count - 1).ToString & ")"
            LeaguesTab.Text = "Leagues  (" & (XLeagues.oItems.Count - 1).ToString & ")"
            Label30.Text = DBPrefs.strOrgType
            DGLeagues.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGLeagues.AutoResizeColumns()

            If DGLeagues.RowCount > 0 Then
                DGLeagues.Rows(0).Selected = True
            End If
            DGLeagues.Columns("League_ID").Visible = bAdminShowActualIDs
            DGLeagues.Columns("LID").Visible = DBPrefs.bShowIDs
        Catch ex As Exception
            ' Clears the sort key on failure so the next load uses L.League. The selector reload
            ' after the Try runs in either case.
            strSortKeyLeagues = ""
            MessageBox.Show("AllList LoadTableLeagues Problem: " & ex.Message)
        End Try
        DGLeagues.RowHeadersVisible = True
        LoadSelectorsLeagues()

    End Sub

    ''' <summary>
    ''' Reloads selectors and grid only when blnLeaguesChanged is set, then clears the flag.
    ''' </summary>
    Public Sub initLeagues()

        If (blnLeaguesChanged) Then
            LoadSelectorsLeagues()
            LoadTableLeagues()
        End If
        blnLeaguesChanged = False

    End Sub
    Private Sub DGLeagues_Click(sender As Object, e As EventArgs) Handles DGLeagues.Click

        GetIDNo(DGLeagues, IDNoLeagues)

    End Sub
#End Region

End Class
