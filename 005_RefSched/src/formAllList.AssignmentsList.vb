' Builds the Assignments tab of formAllList, which lists referee assignments for the current
' Chp_ID, filters them and changes their paid state in bulk. LoadTableAsss first calls
' LoadSelectorsAsss to refill the nine filter dropdowns. It then builds a single query from the
' dropdowns' current text and binds the resulting table to DGAsss. Both routines call
' AddAssFunctionConstraint, so the item chosen in cmbFunctionsAsss narrows the dropdown choices
' and the grid rows alike. LoadSelectorsAsss works on the form-level Frm, Whr and Sql, whereas
' LoadTableAsss declares local variables with those names, so the two never overwrite each other's
' query text.
Imports SqlClient
Imports GenSubs

Imports RSCode
Imports System.Collections.Generic
Imports System.Math

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills each filter dropdown with the distinct values found among this Chp_ID's games. Each
    ''' query passes its own dropdown and database field to GetCmbWhrAsss. The arrays are used from
    ''' index 1 to 9, and ReDim(NumCombos) leaves slot 0 unused.
    ''' </summary>
    Sub LoadSelectorsAsss()
        Try
            ' ILoadedAsss stays at 0 while the combos are refilled and is set back to 1 only after
            ' the whole load succeeds.
            ILoadedAsss = 0
            NumCombos = 9
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)
            ddlSelectDropDowns(1) = ddlAsssGame_ID
            ddlSelectDropDowns(2) = ddlAsssSchClub
            ddlSelectDropDowns(3) = ddlAsssTeamType
            ddlSelectDropDowns(4) = ddlAsssTeam
            ddlSelectDropDowns(5) = ddlAsssDate
            ddlSelectDropDowns(6) = ddlAsssRef
            ddlSelectDropDowns(7) = ddlAsssStatus
            ddlSelectDropDowns(8) = ddlAsssGameSite
            ddlSelectDropDowns(9) = ddlAsssGameType
            ActualFldNames(1) = "G.DID"
            ActualFldNames(2) = "S1.SchClubName|S2.SchClubName" '(NOTE: For a combined field search you must use the separator exactly)
            ActualFldNames(3) = "T1.TeamType|T2.TeamType"
            ActualFldNames(4) = Dbo.SqlTeamName("S1", "T1", nSchClubsUsed, nLeaguesUsed) & "|" & Dbo.SqlTeamName("S2", "T2", nSchClubsUsed, nLeaguesUsed)
            ActualFldNames(5) = "GameDate"
            ActualFldNames(6) = "Lastname + ', ' + Firstname"
            ActualFldNames(7) = "Status"
            ActualFldNames(8) = "GameSite"
            ActualFldNames(9) = "GameType"
            ' Starts from RS_Games and left-joins outward, so games with no assignment rows still
            ' give values. Putting A.Pos<=G.NumberRefs in the join condition, rather than in the
            ' Where, drops position rows past the game's referee count without dropping the game
            ' itself. The nested parentheses are the multi-join form Access requires.
            Frm = " From (((((((RS_Games G " & _
                  " left join RS_Teams T1 on G.Home_ID=T1.Team_ID ) " & _
                  " left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID) " & _
                  " left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID ) " & _
                  " left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID) " & _
                  " left join RS_RefGame A on A.Game_ID=G.Game_ID and A.Pos<=G.NumberRefs) " & _
                  " left join RS_Refs R on A.Ref_ID=R.Ref_ID) " & _
                  " left join RS_Sites Si on G.Site_ID=Si.Site_ID) "
            Whr = " G.Chp_ID=" & Chp_ID.ToString
            AddAssFunctionConstraint(Whr)
            ' Whr is left ending in " and " before it goes, together with each dropdown and its
            ' field name, to GetCmbWhrAsss.
            Whr &= " and "
            Sql = "Select Distinct GameDate," & Dbo.SqlFormatDate("GameDate", 1) & " as Game_Date " &
                  Frm & GetCmbWhrAsss(ddlAsssDate, ActualFldNames(5), Whr) & " Order by GameDate "
            LoadCombo(ddlAsssDate, Sql, "Game_Date", 1)
            ' On the first showing only, the date filter takes the index selected on the Games
            ' tab, provided the combo holds more than one item. Clearing bFirstGameShow stops
            ' later refills from overriding the user's choice.
            If bFirstGameShow And ddlAsssDate.Items.Count > 1 Then ddlAsssDate.SelectedIndex = ddlGamesDate.SelectedIndex
            bFirstGameShow = False
            Sql = "Select Distinct G.DID " &
                     Frm & GetCmbWhrAsss(ddlAsssGame_ID, ActualFldNames(1), Whr)
            LoadCombo(ddlAsssGame_ID, Sql, "DID", 1)
            ' Home clubs (S1) and visiting clubs (S2) are queried separately. The Union then
            ' merges them and drops any club that appears on both sides.
            Sql = "Select Distinct S1.SchClubName as SchClubName, S1.SchClub_Id as SchClub_Id " & Frm & GetCmbWhrAsss(ddlAsssSchClub, ActualFldNames(2), Whr) &
                     " Union Select Distinct S2.SchClubName as SchClubName, S2.SchClub_Id as SchClub_Id " & Frm & GetCmbWhrAsss(ddlAsssSchClub, ActualFldNames(2), Whr)
            LoadCombo(ddlAsssSchClub, Sql, "SchClubName", 1)
            Sql = "Select Distinct T1.TeamType as TeamType " & Frm & GetCmbWhrAsss(ddlAsssTeamType, ActualFldNames(3), Whr) &
                  " Union Select Distinct T2.TeamType as TeamType " & Frm & GetCmbWhrAsss(ddlAsssTeamType, ActualFldNames(3), Whr)
            LoadCombo(ddlAsssTeamType, Sql, "TeamType", 1)
            Sql = "Select Distinct " & Dbo.SqlTeamName("S1", "T1", nSchClubsUsed, nLeaguesUsed) & " as TeamFullName, T1.Team_Id as Team_Id " &
                   Frm & GetCmbWhrAsss(ddlAsssTeam, ActualFldNames(4), Whr) &
                  " Union Select Distinct " & Dbo.SqlTeamName("S2", "T2", nSchClubsUsed, nLeaguesUsed) & " as TeamFullName, T2.Team_Id as Team_Id " &
                   Frm & GetCmbWhrAsss(ddlAsssTeam, ActualFldNames(4), Whr)
            LoadCombo(ddlAsssTeam, Sql, "TeamFullname", 1)
            ' Games without a referee show as 'None', and a missing Ref_Id becomes '-1', so
            ' unassigned games can still be picked from this dropdown.
            Sql = "Select Distinct " &
                   Dbo.Sqliif(Dbo.SqlIsNull("R.Firstname"), "'None'", "(R.Lastname+', '+R.Firstname) ") & " As FullName, " &
                   Dbo.SqlNvl(" A.Ref_Id", "'-1'") & " as Ref_Id" &
                   Frm & GetCmbWhrAsss(ddlAsssRef, ActualFldNames(6), Whr)
            LoadCombo(ddlAsssRef, Sql, "Fullname", 1)
            Sql = "Select Distinct G.Status as Status " & Frm & GetCmbWhrAsss(ddlAsssStatus, ActualFldNames(7), Whr)
            LoadCombo(ddlAsssStatus, Sql, "Status", 1)
            Sql = "Select Distinct GameSite  " & Frm & GetCmbWhrAsss(ddlAsssGameSite, ActualFldNames(8), Whr)
            LoadCombo(ddlAsssGameSite, Sql, "GameSite", 1)
            Sql = "Select Distinct GameType  " & Frm & GetCmbWhrAsss(ddlAsssGameType, ActualFldNames(9), Whr)
            LoadCombo(ddlAsssGameType, Sql, "GameType", 1)

            ' The list is rebuilt only while ILoaded is 0, which keeps the user's current choice
            ' across refills. The item order must match the SelectedIndex numbers tested in
            ' AddAssFunctionConstraint and LoadTableAsss.
            If ILoaded = 0 Then
                cmbFunctionsAsss.Items.Clear()
                cmbFunctionsAsss.Items.Add("Show All")
                cmbFunctionsAsss.Items.Add("Show Assignments without Refs.")
                cmbFunctionsAsss.Items.Add("Show Assignments with inactive Refs.")
                cmbFunctionsAsss.Items.Add("Show Assignments Not Notified.")
                cmbFunctionsAsss.Items.Add("Show Assignments Not Confirmed.")
                cmbFunctionsAsss.Items.Add("Show Assignments Not Reminded.")
                cmbFunctionsAsss.Items.Add("Show Assignments Not Paid.")
                cmbFunctionsAsss.Items.Add("Change Displayed Assignments To Paid.")
                cmbFunctionsAsss.Items.Add("Change Displayed Assignments To Not Paid.")
                cmbFunctionsAsss.SelectedIndex = 0
            End If
            ILoadedAsss = 1
        Catch ex As Exception
            MessageBox.Show("LoadSelectors Assignments Exception: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a condition for the selected function to the Where text passed ByRef. Indexes 0 and
    ''' above 8 append nothing. Under SQL comparison rules a null Notified, Confirmed, ReminderSent
    ''' or Paid value fails &lt;&gt;'Y', so rows with null flags are excluded from those lists.
    ''' </summary>
    Sub AddAssFunctionConstraint(ByRef Whr As String)
        If cmbFunctionsAsss.Text = "Show All" Then Exit Sub
        If cmbFunctionsAsss.SelectedIndex = 1 Then
            Whr &= " and (A.Ref_ID=0 or A.Ref_ID is null) "
        ElseIf cmbFunctionsAsss.SelectedIndex = 2 Then
            ' Upper-casing ActiveFlag lets both 'n' and 'N' count as inactive.
            Whr &= " and " & Dbo.SqlUpper & "(R.ActiveFlag)='N' "
        ElseIf cmbFunctionsAsss.SelectedIndex = 3 Then
            Whr &= " and A.Ref_ID<>0 and A.Notified<>'Y' "
        ElseIf cmbFunctionsAsss.SelectedIndex = 4 Then
            Whr &= " and A.Ref_ID<>0 and A.Confirmed<>'Y' "
        ElseIf cmbFunctionsAsss.SelectedIndex = 5 Then
            Whr &= " and A.Ref_ID<>0 and A.ReminderSent<>'Y' "
        ElseIf cmbFunctionsAsss.SelectedIndex = 6 Then
            Whr &= " and A.Ref_ID<>0 and A.Paid<>'Y' "
        ElseIf cmbFunctionsAsss.SelectedIndex = 7 Then ' Mark Selected Covered Games Paid
            Whr &= " and A.Ref_ID<>0 and A.Paid<>'Y' "
        ElseIf cmbFunctionsAsss.SelectedIndex = 8 Then ' Mark Selected Covered Games Not Paid
            Whr &= " and A.Ref_ID<>0 and A.Paid<>'N' "
        End If
    End Sub

    ''' <summary>
    ''' Builds and runs the assignment query from the current filter text, shows the result in
    ''' DGAsss and then carries out any bulk pay action the selected function calls for. A
    ''' successful bulk change sets blnReloadData, and the method then calls itself once more to
    ''' show fresh data.
    ''' </summary>
    Private Sub LoadTableAsss()
        Dim Sql, Sel, Flds, Whr, Frm, OrderBy, Tabs As String
        Dim blnReloadData As Boolean = False

        Try
            Dim AmtOwed As Double = 0
            Cursor.Current = Cursors.WaitCursor
            lblAmtNotPaid.Visible = False
            LoadSelectorsAsss()
            ILoadedAsss = 0

            Sel = "Select "
            ' Assignment_ID and AID pack a game number and a referee position into one number. For
            ' example, Game_ID 42 at position 3 gives 42*10+3 = 423. These values stay unique only
            ' while Pos is a single digit.
            Flds = "(A.Game_ID * 10 + A.Pos) as Assignment_ID, (G.DID * 10 + A.Pos) as AID, A.Game_ID,G.DID as GID," &
                   Dbo.SqlTeamName("S1", "T1", nSchClubsUsed, nLeaguesUsed) & " as HomeTeam," &
                   Dbo.SqlTeamName("S2", "T2", nSchClubsUsed, nLeaguesUsed) & " as Visitors,"
            Flds &= Dbo.SqlFormatDate("G.GameDate", 2) & " as Game_Date," &
                    Dbo.SqlFormatDate("G.GameDate", 3) & " as Game_Time," &
                    Dbo.Sqliif("G.Site_ID=0", "'HomeTeamSite'", "Si.GameSite") & " as GameSite," &
                    Dbo.SqlNvl("G.GameType", "''") & " as GameType,Status," &
                    Dbo.SqlCurrency("Pay", DBPrefs.bPayAsCurrency) & " as Pay,NumberRefs,"
            ' SQL Server gets a Case expression and other databases get the Access Switch
            ' function. Both turn A.Pos into the position titles from DBPrefs.RefTit. Only the
            ' Case form has an Else branch, which falls back to the title for position 1.
            If Dbo.IsDBSqlServer Then
                Flds &= "Case When A.Pos=1 Then '" & DBPrefs.RefTit(1, DBPrefs.DefMaxRefs) & "' " &
                        "When A.Pos=2 then '" & DBPrefs.RefTit(2, DBPrefs.DefMaxRefs) & "' " &
                        "When A.Pos=3 then '" & DBPrefs.RefTit(3, DBPrefs.DefMaxRefs) & "' " &
                        "When A.Pos=4 then '" & DBPrefs.RefTit(4, DBPrefs.DefMaxRefs) & "' " &
                        "When A.Pos=5 then '" & DBPrefs.RefTit(5, DBPrefs.DefMaxRefs) & "' " &
                        "When A.Pos=6 then '" & DBPrefs.RefTit(6, DBPrefs.DefMaxRefs) & "' " &
                        "Else '" & DBPrefs.RefTit(1, DBPrefs.DefMaxRefs) & "' " &
                        "End as RefPosition, "
            Else
                Flds &= "Switch (A.Pos=1,'" & DBPrefs.RefTit(1, DBPrefs.DefMaxRefs) & "'," &
                        "A.Pos=2,'" & DBPrefs.RefTit(2, DBPrefs.DefMaxRefs) & "'," &
                        "A.Pos=3,'" & DBPrefs.RefTit(3, DBPrefs.DefMaxRefs) & "'," &
                        "A.Pos=4,'" & DBPrefs.RefTit(4, DBPrefs.DefMaxRefs) & "'," &
                        "A.Pos=5,'" & DBPrefs.RefTit(5, DBPrefs.DefMaxRefs) & "'," &
                        "A.Pos=6,'" & DBPrefs.RefTit(6, DBPrefs.DefMaxRefs) & "') " &
                        "as RefPosition, "
            End If
            Flds &= "A.Pos as RefPosIndex," & Dbo.Sqliif("A.Ref_ID=0", "'None'", "(R.Lastname  + ', ' + R.Firstname)") &
                    " as Ref,A.Notified,A.Confirmed,A.ReminderSent as Reminded,A.Paid,A.Distance_Text as Distance,A.Time_Text as Travel_Time "
            Frm = " from "
            ' This query starts from RS_RefGame, so each grid row is one assignment row. Unlike
            ' the dropdown queries, games with no RS_RefGame rows do not appear.
            Tabs = "(((((((RS_RefGame A left join RS_Games G on G.Game_ID=A.Game_ID) " &
                    "left join RS_Refs R on A.Ref_ID=R.Ref_ID) " &
                    "left join RS_Teams T1 on G.Home_ID=T1.Team_ID) " &
                    "left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID) " &
                    "left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID) " &
                    "left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID) " &
                    "left join RS_Sites Si on G.Site_ID=Si.Site_ID) "
            Whr = "Where (A.Pos<=G.NumberRefs) "
            AddAssFunctionConstraint(Whr)
            ' The game filter is parsed as an integer using the invariant culture. Text that is
            ' not numeric throws, and the Catch block reports it.
            If ddlAsssGame_ID.Text <> "ALL" Then Whr &= " and G.DID=" & Long.Parse(ddlAsssGame_ID.Text.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
            If ddlAsssStatus.Text <> "ALL" Then Whr &= " and Status='" & ddlAsssStatus.Text.Replace("'", "''") & "' "
            If ddlAsssDate.Text <> "ALL" Then
                ' The dropdown text must match Pref.Display_mmddyy_Date exactly, or ParseExact
                ' throws.
                Dim dy As Date = Date.ParseExact(ddlAsssDate.Text, Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                ' GameDate carries a time, so a whole day runs from dy to the next midnight. For
                ' example, dy = 3/5 00:00 and d2 = 3/6 00:00, so a game at 3/5 19:00 is "on this
                ' date". The upper bound is exclusive, so a game at 3/6 00:00 does not match.
                Dim d2 As Date = dy.AddDays(1)
                If ddlAsssOnOrAfter.SelectedIndex = 0 Then      'On or after this date.
                    Whr &= " and (G.GameDate >= " & Dbo.SqlDate(dy) & ") "
                ElseIf ddlAsssOnOrAfter.SelectedIndex = 2 Then  'Before this date
                    ' "Before" uses dy as an exclusive bound, while "on or before" uses the next
                    ' midnight d2. With dy = 3/5, a game at 3/5 19:00 is excluded by the first and
                    ' included by the second.
                    Whr &= " and (G.GameDate < " & Dbo.SqlDate(dy) & ") "
                ElseIf ddlAsssOnOrAfter.SelectedIndex = 3 Then  'On or before this date List
                    Whr &= " and (G.GameDate < " & Dbo.SqlDate(d2) & ") "
                ElseIf ddlAsssOnOrAfter.SelectedIndex = 1 Then  'On this date
                    Whr &= " and (G.GameDate >= " & Dbo.SqlDate(dy) & " and G.GameDate < " & Dbo.SqlDate(d2) & ") "
                End If
            End If
            If ddlAsssRef.Text <> "ALL" Then
                ' XRefs.FindItemWithText fills R from the chosen name. An R.ID of 0 selects
                ' assignments whose Ref_ID is zero or below; otherwise the filter uses R.ItemID.
                XRefs.FindItemWithText(ddlAsssRef.Text, R)
                If R.ID = 0 Then
                    Whr &= " and A.Ref_ID<= 0 "
                Else
                    Whr &= " and A.Ref_ID=" & R.ItemID & " "
                End If
            End If
            If ddlAsssSchClub.Text <> "ALL" Then
                If chkAsssHomeOnly.Checked Then
                    ' Wrapping the club name in Nvl with 'None' lets a 'None' selection match
                    ' teams that have no club row.
                    Whr &= " and (" & Dbo.SqlNvl("S1.SchClubName", "'None'") & "='" & ddlAsssSchClub.Text.Replace("'", "''") & "') "
                Else
                    Whr &= " and (" & Dbo.SqlNvl("S1.SchClubName", "'None'") & "='" & ddlAsssSchClub.Text.Replace("'", "''") & "' or " &
                           Dbo.SqlNvl("S2.SchClubName", "'None'") & "= '" & ddlAsssSchClub.Text.Replace("'", "''") & "') "
                End If
            End If
            If ddlAsssTeamType.Text <> "ALL" Then
                Whr &= " and (" & Dbo.SqlNvl("T1.TeamType", "'None'") & "='" & ddlAsssTeamType.Text.Replace("'", "''") & "' or " &
                             Dbo.SqlNvl("T2.TeamType", "'None'") & "= '" & ddlAsssTeamType.Text.Replace("'", "''") & "') "
            End If
            If ddlAsssTeam.Text <> "ALL" Then
                If chkAsssHomeOnly.Checked Then
                    Whr &= " and (" & Dbo.SqlTeamName("S1", "T1", nSchClubsUsed, nLeaguesUsed) & "='" & ddlAsssTeam.Text.Replace("'", "''") & "') "
                Else
                    Whr &= " and (" & Dbo.SqlTeamName("S1", "T1", nSchClubsUsed, nLeaguesUsed) & "='" & ddlAsssTeam.Text.Replace("'", "''") & "' or " &
                               Dbo.SqlTeamName("S2", "T2", nSchClubsUsed, nLeaguesUsed) & "='" & ddlAsssTeam.Text.Replace("'", "''") & "') "
                End If
            End If
            If ddlAsssGameSite.Text <> "ALL" Then
                ' The 'HomeTeamSite' default matches the display value given to games with
                ' Site_ID=0 in the field list, so picking that text finds those games.
                Whr &= " and " & Dbo.SqlNvl("GameSite", "'HomeTeamSite'") & "='" & ddlAsssGameSite.Text.Replace("'", "''") & "' "
            End If
            If ddlAsssGameType.Text <> "ALL" Then
                Whr &= " and " & Dbo.SqlNvl("GameType", "'None'") & "='" & ddlAsssGameType.Text.Replace("'", "''") & "' "
            End If
            Whr &= " and A.Chp_ID=" & Chp_ID.ToString

            ' An empty sort key falls back to GameDate. GID and AID are grid aliases, so they are
            ' swapped for the expression they stand for, since the ORDER BY here names columns by
            ' expression.
            If strSortKeyAsss.Length = 0 Then strSortKeyAsss = "GameDate"
            If strSortKeyAsss = "GID" Or strSortKeyAsss = "AID" Then strSortKeyAsss = "G.DID * 10 + A.Pos"
            ' Game_ID and then Pos break ties, so the rows within a game stay in referee-position
            ' order.
            OrderBy = " Order by " & strSortKeyAsss & strSortDirAsss & ",A.Game_ID Asc, A.Pos Asc"
            Sql = Sel & Flds & Frm & Tabs & Whr
            ' The ORDER BY is added only when the sort key appears in the field text. Any other
            ' key leaves the result unordered instead of failing the query.
            If Flds.Contains(strSortKeyAsss) Then Sql &= OrderBy
            TblAsss = Dbo.GetTab(Sql, "AssTab")

            Cursor.Current = Cursors.Default
            'Figure out anything here that could change and handle it before display.
            ' ******************************************
            ' Change All Displayed Assignments to Paid
            If cmbFunctionsAsss.SelectedIndex = 7 Then
                ' Each non-canceled, unpaid row is updated on its own, keyed by Game_ID, position
                ' and Chp_ID. The in-memory row is changed too, and blnReloadData then triggers a
                ' full reload once the Try block ends.
                If MessageBox.Show("Change All Displayed (non Canceled) Assignments to Paid?", "Mark Assignments as Paid",
                                   MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For Each rw As DataRow In TblAsss.Rows
                        If rw.Item("Status").ToString.ToLower <> "canceled" And rw.Item("Paid") <> "Y" Then
                            Sql = "Update RS_RefGame Set Paid='Y' Where Game_ID=" & rw.Item("Game_ID").ToString & " and Pos=" & rw.Item("RefPosIndex").ToString & " and Chp_ID=" & Chp_ID.ToString
                            Dbo.GenNonQuerySql(Sql)
                            rw.Item("Paid") = "Y"
                        End If
                    Next
                    blnReloadData = True
                End If
                ' ********************************************
                ' Change All Displayed Assignments to Not Paid
            ElseIf cmbFunctionsAsss.SelectedIndex = 8 Then
                If MessageBox.Show("Change All Displayed Assignments to Not Paid?", "Mark Assignments as Not Paid",
                                   MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For Each rw As DataRow In TblAsss.Rows
                        ' Unlike the Paid action above, this one does not skip canceled games:
                        ' every displayed row not already 'N' is reset.
                        If rw.Item("Paid") <> "N" Then
                            Sql = "Update RS_RefGame Set Paid='N' Where Game_ID=" & rw.Item("Game_ID").ToString & " and Pos=" & rw.Item("RefPosIndex").ToString & " and Chp_ID=" & Chp_ID.ToString
                            Dbo.GenNonQuerySql(Sql)
                            rw.Item("Paid") = "N"
                        End If
                    Next
                    blnReloadData = True
                End If
                ' *****************************************
                ' Show Assignments Not Paid - Display the total of what has not been paid
            ElseIf cmbFunctionsAsss.SelectedIndex = 6 Then
                ' Only non-canceled rows whose Paid is exactly 'N' count toward the total, so rows
                ' with any other Paid value are left out.
                For Each rw As DataRow In TblAsss.Rows
                    If rw.Item("Status").ToString.ToLower <> "canceled" And rw.Item("Paid") = "N" Then
                        AmtOwed += rw.Item("Pay")
                    End If
                Next
                ' The -1 digit count uses the culture's default number of decimals, negative
                ' amounts show in parentheses and digits are grouped.
                lblAmtNotPaid.Text = Trim(FormatCurrency(AmtOwed, -1, TriState.UseDefault, TriState.True, TriState.True))  'uses current CultureInfo
                lblAmtNotPaid.Visible = True
            End If

            DGAsss.DataSource = TblAsss
            SetGridColors()
            ' The title shows the number of rows displayed against the count of XAsss.oItems less
            ' one.
            lblAsssGridTitle.Text = "Assignments  (" & TblAsss.Rows.Count.ToString & " / " & (XAsss.oItems.Count - 1).ToString & ")"
            AsssTab.Text = "Assignments  (" & (XAsss.oItems.Count - 1).ToString & ")"
            Label25.Text = DBPrefs.strOrgType
            DGAsss.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGAsss.AutoResizeColumns()
            If DGAsss.RowCount > 0 Then DGAsss.Rows(0).Selected = True
            ' Column 0 is Assignment_ID. RefPosIndex is hidden but must stay in the table, because
            ' the bulk Paid updates read it to build their Where clause.
            DGAsss.Columns("GID").Visible = DBPrefs.bShowAssGameIDs
            DGAsss.Columns("Game_ID").Visible = bAdminShowActualIDs
            DGAsss.Columns("AID").Visible = DBPrefs.bShowIDs
            DGAsss.Columns(0).Visible = bAdminShowActualIDs
            DGAsss.Columns("RefPosIndex").Visible = False
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Clearing the sort key means the next load falls back to GameDate, in case the sort
            ' key caused the failure.
            strSortKeyAsss = ""
            MessageBox.Show("AllList LoadTableAssignments Problem: " & ex.Message)
        End Try
        DGAsss.RowHeadersVisible = True
        ' Resetting the function to index 0 with ILoadedAsss at 0 makes the recursive
        ' LoadTableAsss call a plain display. Index 0 never sets blnReloadData, so the recursion
        ' stops after one pass and never asks the user again. The changed flags and InitItems run
        ' first so the reload picks up the new paid values.
        If blnReloadData Then
            ILoadedAsss = 0
            cmbFunctionsAsss.SelectedIndex = 0
            ILoadedAsss = 1
            blnGamesChanged = True
            blnAsssChanged = True
            InitItems()
            LoadTableAsss()
        End If
        ILoadedAsss = 1
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handling DataError keeps DataGridView from showing its default error dialog when a cell
    ''' value cannot be formatted or parsed. Those errors are dropped silently.
    ''' </summary>
    Private Sub DGAsss_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGAsss.DataError
        'nop
    End Sub

End Class
