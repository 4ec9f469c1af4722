' Lists games on the Games tab of the form. LoadTableGames builds one SQL query from the form's
' shared Sel, Fld, Frm, Lnk, Whr and Ord strings, calls AddGameFunctionConstraint to add one
' referee join per slot, binds the result to DGGames, and then fits the referee columns through
' DGGamesChgHeaderTitles using the MaxNumberRefs value it has just computed. The button handlers
' open, add or delete a game and then refresh the tables. Each filter change also copies the new
' value into the matching Assignments-tab selector and reloads both lists; initGames reloads only
' when blnGamesChanged is set.
Imports OleDb
Imports RefSched.clsGlobals
Imports RSCode

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Adds an RS_RefGame alias RGi and an RS_Refs alias Ri for each slot i from 1 to DefMaxRefs,
    ''' then appends Where terms for the option chosen in cmbFunctionsGames. Both strings are ByRef
    ''' and grow in place, and the caller leaves Whr ending in "and ". The joins do not test
    ''' position, so the terms below tie RGi to slot i. An index other than 0 to 2 adds the joins
    ''' but no terms.
    ''' </summary>
    Public Sub AddGameFunctionConstraint(ByRef Lnk As String, ByRef Whr As String)
        Dim i As Integer

        For i = 1 To DBPrefs.DefMaxRefs
            ' Each join wraps the whole chain built so far, so with DefMaxRefs=2 the nesting is
            ' ((((base RG1) R1) RG2) R2), the same nested form as the base chain.
            Lnk = "(" & Lnk & " left join RS_RefGame RG" & i & " on G.Game_ID=RG" & i & ".Game_ID)"
            Lnk = "(" & Lnk & " left join RS_Refs R" & i & " on RG" & i & ".Ref_ID=R" & i & ".Ref_ID)"
        Next i
        ' For each slot this accepts either the slot-i row or the null the left join gives when no
        ' row matches.
        If cmbFunctionsGames.SelectedIndex = 0 Then ' No Refs Assigned
            For i = 1 To DBPrefs.DefMaxRefs
                Whr &= "(RG" & i & ".Pos=" & i & " or RG" & i & ".Pos Is Null) "
                If i < DBPrefs.DefMaxRefs Then Whr &= " and "
            Next i
        ElseIf cmbFunctionsGames.SelectedIndex = 1 Then ' Under Assigned
            For i = 1 To DBPrefs.DefMaxRefs
                Whr &= "(RG" & i & ".Pos=" & i & ") and "
            Next i
            Whr &= " ("
            For i = 1 To DBPrefs.DefMaxRefs
                Whr &= "(RG" & i & ".Pos<=G.NumberRefs and RG" & i & ".Ref_ID=0) "
                If i < DBPrefs.DefMaxRefs Then Whr &= " or "
            Next i
            Whr &= ") "
        ElseIf cmbFunctionsGames.SelectedIndex = 2 Then ' Without Certification
            For i = 1 To DBPrefs.DefMaxRefs
                Whr &= "(RG" & i & ".Pos=" & i & ") and "
            Next i
            Whr &= " ("
            For i = 1 To DBPrefs.DefMaxRefs
                Whr &= "(RG" & i & ".Pos<=G.NumberRefs and " & Dbo.SqlUpper & "(R" & i & ".ActiveFlag)='N') "
                If i < DBPrefs.DefMaxRefs Then Whr &= " or "
            Next i
            Whr &= ") "
        End If

    End Sub
    ''' <summary>
    ''' Builds and runs the game query and binds the result to DGGames. When bNoGames is True the
    ''' query returns no rows but keeps the column layout. Any exception is shown in a message and
    ''' the grid keeps its previous data.
    ''' </summary>
    Private Sub LoadTableGames(ByVal bNoGames As Boolean)
        Dim strTN As String
        Dim ColCnt As Integer
        Dim c As Integer
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            c = 0
            LoadSelectorsGames()
            Sel = "Select "
            Fld = "G.Game_ID,G.DID as GID," & Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & " as HomeTeam," & Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed) & " as Visitors, "
            Fld &= Dbo.SqlFormatDate("G.GameDate", 2) & " as Game_Date," & Dbo.SqlFormatDate("G.GameDate", 3) & " as Game_Time," & Dbo.Sqliif("G.Site_ID=0", "'HomeTeamSite'", "Si.GameSite") & " as GameSite," & Dbo.SqlNvl("G.GameType", "''") & " as GameType,Status,Score,Winner,NumberRefs "
            ' Ref1..RefN name columns come first and Ref1Pay..RefNPay pay columns second, with an
            ' optional Chapter_Code column last. DGGamesChgHeaderTitles finds these columns by
            ' counting from the right end of the grid, so this order must stay in step with it.
            ColCnt = DBPrefs.DefMaxRefs
            For i = 1 To ColCnt
                Fld &= "," & Dbo.Sqliif("RG" & i & ".Ref_ID=0", "'None'", "(R" & i & ".Lastname  + ', ' + R" & i & ".Firstname)") & " as Ref" & i
            Next i
            ColCnt = DBPrefs.DefMaxRefs
            For i = 1 To ColCnt
                ' A slot beyond the game's NumberRefs shows 'None' as its pay, so NumberRefs=2
                ' gives 'None' in Ref3Pay.
                Fld &= "," & Dbo.Sqliif("RG" & i & ".Pos>G.NumberRefs", "'None'", Dbo.SqlCurrency("RG" & i & ".Pay ", DBPrefs.bPayAsCurrency)) & " as Ref" & i & "Pay "
            Next i
            If bAddChapterCode Then Fld &= ",'" & Chapter_Code & "' as Chapter_Code "
            Frm = " from "

            Lnk = "(((((RS_Games G left join RS_Teams T1 on G.Home_ID=T1.Team_ID) left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID) left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID) left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID) left join RS_Sites Si on G.Site_ID=Si.Site_ID) "
            ' Game_ID 0 is excluded. The trailing "and " lets AddGameFunctionConstraint append its
            ' terms directly.
            Whr = "Where (G.Game_ID <> 0) and "
            ' 1=0 matches nothing, yet the query still returns every column.
            If bNoGames Then Whr &= "(1=0) and "
            AddGameFunctionConstraint(Lnk, Whr)
            ' Each filter below is skipped when its selector reads ALL. Text values have their
            ' single quotes doubled before going into the SQL literal.
            If ddlGamesGame_ID.Text <> "ALL" Then Whr &= " and G.DID=" & CLng(Val(ddlGamesGame_ID.Text)) & " "
            If ddlGamesStatus.Text <> "ALL" Then Whr &= " and Status='" & ddlGamesStatus.Text.Replace("'", "''") & "' "
            If ddlGamesDate.Text <> "ALL" Then
                dy = Date.ParseExact(ddlGamesDate.Text, Pref.Display_mmddyy_Date, Globalization.DateTimeFormatInfo.InvariantInfo)
                ' d2 is the next midnight. Option 1 keeps a single day: for dy 03/15 it matches
                ' 03/15 00:00 up to but not including 03/16 00:00. Option 3 uses d2 so the whole
                ' chosen day counts as on or before.
                d2 = dy.AddDays(1)
                ' Index 0 means on or after the day, 1 that day only, 2 before the day and 3 on or
                ' before it.
                If ddlGamesOnOrAfter.SelectedIndex = 0 Then
                    Whr &= " and (G.GameDate >= " & Dbo.SqlDate(dy) & ") "
                ElseIf ddlGamesOnOrAfter.SelectedIndex = 2 Then
                    Whr &= " and (G.GameDate < " & Dbo.SqlDate(dy) & ") "
                ElseIf ddlGamesOnOrAfter.SelectedIndex = 3 Then
                    Whr &= " and (G.GameDate < " & Dbo.SqlDate(d2) & ") "
                ElseIf ddlGamesOnOrAfter.SelectedIndex = 1 Then
                    Whr &= " and (G.GameDate >= " & Dbo.SqlDate(dy) & " and G.GameDate < " & Dbo.SqlDate(d2) & ") "
                End If
            End If
            ' Finds R by the selector text. When R.ID is 0, a game matches if it has an empty slot
            ' within NumberRefs; otherwise a game matches if any slot holds R.ItemID.
            If ddlGamesRef.Text <> "ALL" And Not bNoGames Then
                XRefs.FindItemWithText(ddlGamesRef.Text, R)
                Whr &= " and ("
                For i = 1 To DBPrefs.DefMaxRefs
                    If R.ID = 0 Then
                        Whr &= "(RG" & i & ".Ref_ID=0 and G.NumberRefs>=" & i & ")"
                    Else
                        Whr &= "RG" & i & ".Ref_ID=" & R.ItemID & " "
                    End If
                    If i < DBPrefs.DefMaxRefs Then Whr &= " or "
                Next i
                Whr &= ")"
            End If
            If ddlGamesSchClub.Text <> "ALL" Then
                If chkGamesHomeOnly.Checked Then
                    Whr &= " and (" & Dbo.SqlNvl("S1.SchClubName", "'None'") & "='" & ddlGamesSchClub.Text.Replace("'", "''") & "') "
                Else
                    Whr &= " and (" & Dbo.SqlNvl("S1.SchClubName", "'None'") & "='" & ddlGamesSchClub.Text.Replace("'", "''") & "' or " & Dbo.SqlNvl("S2.SchClubName", "'None'") & "= '" & ddlGamesSchClub.Text.Replace("'", "''") & "') "
                End If
            End If
            If ddlGamesTeamType.Text <> "ALL" Then
                Whr &= " and (" & Dbo.SqlNvl("T1.TeamType", "'None'") & "='" & ddlGamesTeamType.Text.Replace("'", "''") & "' or " & Dbo.SqlNvl("T2.TeamType", "'None'") & "= '" & ddlGamesTeamType.Text.Replace("'", "''") & "') "
            End If
            If ddlGamesTeam.Text <> "ALL" Then
                If chkGamesHomeOnly.Checked Then
                    Whr &= " and (" & Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & "='" & ddlGamesTeam.Text.Replace("'", "''") & "') "
                Else
                    Whr &= " and (" & Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & "='" & ddlGamesTeam.Text.Replace("'", "''") & "' or " & Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed) & "='" & ddlGamesTeam.Text.Replace("'", "''") & "') "
                End If
            End If
            If ddlGamesGameSite.Text <> "ALL" Then
                Whr &= " and " & Dbo.SqlNvl("GameSite", "'HomeTeamSite'") & "='" & ddlGamesGameSite.Text.Replace("'", "''") & "' "
            End If
            If ddlGamesGameType.Text <> "ALL" Then
                Whr &= " and " & Dbo.SqlNvl("GameType", "'None'") & "='" & ddlGamesGameType.Text.Replace("'", "''") & "' "
            End If

            Whr &= " and G.Chp_ID=" & Chp_ID.ToString
            ' An empty sort key falls back to GameDate. The RS_Games. prefix becomes the alias G.,
            ' and GID maps back to G.DID because GID exists only as an output name.
            If strSortKeyGames.Length = 0 Then strSortKeyGames = "GameDate"
            strSortKeyGames = strSortKeyGames.Replace("RS_Games.", "G.")
            If strSortKeyGames = "GID" Then strSortKeyGames = "G.DID"
            Ord = " Order by " & strSortKeyGames & strSortDirGames

            Sql = Sel & Fld & Frm & Lnk & Whr
            ' Order by is added only when the key text appears in the field list, so a key that is
            ' not selected leaves the query unsorted instead of failing. G.DID passes because Fld
            ' contains "G.DID as GID".
            If Fld.Contains(strSortKeyGames) Then Sql &= Ord
            TblGames = Dbo.GetTab(Sql, "GameL1")
            DGGames.DataSource = TblGames
            ' MaxNumberRefs becomes the largest NumberRefs in the result, and never less than 1.
            ' DGGamesChgHeaderTitles reads it to hide unused slot columns; rows with 2, 3 and 2
            ' give 3.
            MaxNumberRefs = 1
            For Each TRow As DataRow In TblGames.Rows
                NRefs = CInt(TRow("NumberRefs"))
                If NRefs > MaxNumberRefs Then MaxNumberRefs = NRefs
            Next
            SetGridColors()
            ' The title shows the number of rows listed over XGames.oItems.Count minus 1.
            strTN = "Games  ("
            strTN &= TblGames.Rows.Count.ToString & " / "
            strTN &= (XGames.oItems.Count - 1).ToString & ")"
            lblGamesGridTitle.Text = strTN
            GamesTab.Text = "Games  (" & (XGames.oItems.Count - 1).ToString & ")"

            Label11.Text = DBPrefs.strOrgType
            DGGames.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGGames.AutoResizeColumns()
            If DGGames.RowCount > 0 Then DGGames.Rows(0).Selected = True
            DGGames.Columns("Game_ID").Visible = bAdminShowActualIDs
            DGGames.Columns("GID").Visible = DBPrefs.bShowIDs
            ' c is still 0 here, so the header columns get no extra offset.
            DGGamesChgHeaderTitles(c)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Clearing the key makes the next load use GameDate, so one bad key does not break
            ' every later reload.
            strSortKeyGames = ""
            MessageBox.Show("AllList LoadTableGames Problem: " & ex.Message)
        End Try
        ' These lines run whether or not the load succeeded.
        DGGames.RowHeadersVisible = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Finds the slot columns by counting back from the end of the grid. With DefMaxRefs=4, 12
    ''' fixed columns and no Chapter_Code column, Count is 20, so Ref1 is at 20-8+0=12 and Ref1Pay
    ''' is at 20-4+0=16. A Chapter_Code column adds 1 to Count, and the If subtracts it again. Slots
    ''' above MaxNumberRefs are hidden, and headers come from DBPrefs.RefTit.
    ''' </summary>
    Public Sub DGGamesChgHeaderTitles(ByVal IAddOne As Integer)
        Dim k As Integer

        For i = 1 To DBPrefs.DefMaxRefs
            k = DGGames.Columns.Count - DBPrefs.DefMaxRefs * 2 + (i - 1) + IAddOne - If(bAddChapterCode, 1, 0)
            If DGGames.Columns(k) IsNot Nothing Then
                DGGames.Columns(k).Visible = (i <= MaxNumberRefs)
                DGGames.Columns(k).HeaderText = DBPrefs.RefTit(i, DBPrefs.DefMaxRefs)
            End If

            k = DGGames.Columns.Count - DBPrefs.DefMaxRefs + (i - 1) + IAddOne - If(bAddChapterCode, 1, 0)
            If DGGames.Columns(k) IsNot Nothing Then
                DGGames.Columns(k).Visible = (i <= MaxNumberRefs)
                DGGames.Columns(k).HeaderText = DBPrefs.RefTit(i, DBPrefs.DefMaxRefs) & " Pay"
            End If

        Next i

    End Sub

    ''' <summary>
    ''' Copies grid header texts into ColNames at positions counted from the right end of the grid,
    ''' and only where ColNames is long enough to hold that index. ixMM is a zero offset.
    ''' </summary>
    Public Sub ChgColNames()
        Dim k, ixMM As Integer

        ixMM = 0
        For i = 1 To DBPrefs.DefMaxRefs
            k = DGGames.Columns.Count - DBPrefs.DefMaxRefs + (i - 1) + ixMM ' Refs are in the 2nd set of columns of the grid
            If ColNames.Length > k Then ColNames(k) = DGGames.Columns(k).HeaderText
        Next i
        k = DGGames.Columns.Count - (DBPrefs.DefMaxRefs + 3) + ixMM ' Chapter
        If ColNames.Length > k Then ColNames(k) = DGGames.Columns(k).HeaderText
        k = DGGames.Columns.Count - (DBPrefs.DefMaxRefs + 2) + ixMM ' ID
        If ColNames.Length > k Then ColNames(k) = DGGames.Columns(k).HeaderText
    End Sub

    ''' <summary>
    ''' Switches DGGames to editable mode and replaces the text column Ref1 with a drop-down column
    ''' of the chapter's referees, bound by the same property name.
    ''' </summary>
    Public Sub TestingRowEditing()
        'Make cells look editable. 
        DGGames.ReadOnly = False
        DGGames.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DGGames.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DGGames.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        'Remove the Row addition and deletion options. 
        DGGames.AllowUserToAddRows = False
        DGGames.AllowUserToDeleteRows = False

        ' Create a combobox column to take the place of the Ref1 column.
        DGGames.Columns.Remove("Ref1")

        Dim comboboxColumnToAdd As DataGridViewComboBoxColumn = CreateComboBoxColumn()
        SetAlternateChoicesUsingDataSource(comboboxColumnToAdd)
        comboboxColumnToAdd.HeaderText = "Ref1"
        ' The new column is inserted at index 3, not where Ref1 was removed from.
        DGGames.Columns.Insert(3, comboboxColumnToAdd)
    End Sub

    Private Function CreateComboBoxColumn() As DataGridViewComboBoxColumn

        ' Initialize a combobox column.
        Dim comboboxColumn As New DataGridViewComboBoxColumn With {
            .Name = "Ref1",
            .DataPropertyName = "Ref1",
            .HeaderText = "Ref1",
            .DropDownWidth = 160,
            .Width = 90,
            .MaxDropDownItems = 10,
            .FlatStyle = FlatStyle.Flat
        }

        Return comboboxColumn
    End Function

    ''' <summary>
    ''' ToString on the DataColumn yields its name, Ref1. Because the value and display members are
    ''' the same, each cell's value is the "Last, First" text itself, matching how the main query
    ''' builds Ref1.
    ''' </summary>
    Private Sub SetAlternateChoicesUsingDataSource(ByRef comboboxColumn As DataGridViewComboBoxColumn)

        Dim table As DataTable = RetrieveAlternativeTitles()

        ' Set datasource properties using a DataTable.
        With comboboxColumn
            .DataSource = table
            .ValueMember = table.Columns("Ref1").ToString
            .DisplayMember = table.Columns("Ref1").ToString
        End With
    End Sub

    Private Function RetrieveAlternativeTitles() As DataTable
        Dim sql2 As String

        ' The name is joined as Lastname + ', ' + Firstname, the same way as Ref1 in
        ' LoadTableGames, so grid values match list entries.
        sql2 = "SELECT Ref_ID, Lastname + ', ' + Firstname as Ref1 FROM RS_Refs Where Chp_ID=" & Chp_ID.ToString
        Return Populate(sql2)

    End Function

    ''' <summary>
    ''' Runs a select on Dbo.cnn into a new table with an invariant locale. The adapter's Fill opens
    ''' a closed connection and returns it to its earlier state.
    ''' </summary>
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        Dim sc1 As OleDbCommand = New OleDbCommand(sqlCommand, Dbo.cnn)

        Dim da1 As OleDbDataAdapter = New OleDbDataAdapter
        da1.SelectCommand = sc1
        Dim dt1 As DataTable = New DataTable
        dt1.Locale = Globalization.CultureInfo.InvariantCulture
        da1.Fill(dt1)

        Return dt1
    End Function
    ''' <summary>
    ''' An attached DataError handler stops the grid from showing its default error dialog, so
    ''' values not in the drop-down list, such as 'None', fail without a message.
    ''' </summary>
    Private Sub DGGames_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGGames.DataError
    End Sub

    Private Sub DGGames_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGGames.RowEnter
    End Sub

    Private Sub DGGames_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' Reloads only when a change has flagged the games list, then clears the flag so later tab
    ''' visits skip the query.
    ''' </summary>
    Public Sub initGames()
        If blnGamesChanged Then LoadTableGames(False)
        blnGamesChanged = False
    End Sub

    Private Sub DGGames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GetIDNo(DGGames, IDNoGames)
    End Sub

    Private Sub DGGames_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGGames.CurrentCellChanged
        ' GetIDNo keeps IDNoGames in step with the current grid row, which the display and delete
        ' handlers depend on.
        GetIDNo(DGGames, IDNoGames)
    End Sub

    ''' <summary>
    ''' Also runs on a grid double-click.
    ''' </summary>
    Private Sub btnDisplayGames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayGames.Click, DGGames.DoubleClick
        Try
            Dim f As New clsGame
            GetIDNo(DGGames, IDNoGames)
            ' An IDNoGames of 0 means no game was resolved, so nothing opens, but the tables still
            ' refresh.
            If IDNoGames <> 0 Then
                f.ItemID = IDNoGames
                f.Show(f.ItemID)
            End If
            InitTables()
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception: " & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnDeleteGames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteGames.Click
        Dim f As New clsGame
        If DGGames.SelectedRows.Count > 0 Then

            ' IDs are collected before any deletion because each DeleteGame call runs InitTables.
            ' The loop therefore works from a fixed list and not from the grid's selection.
            Dim games As New ArrayList
            games.Clear()
            For Each row As DataGridViewRow In DGGames.SelectedRows
                ' Cell 0 is Game_ID, the first field of the query.
                games.Add(Convert.ToInt32(row.Cells(0).Value.ToString()))
            Next

            For Each ID In games
                IDNoGames = ID
                DeleteGame(IDNoGames)
                ' When blnEECancel is set after a prompt, the remaining games are left alone.
                If blnEECancel Then Exit Sub
            Next
        Else
            GetIDNo(DGGames, IDNoGames)
            DeleteGame(IDNoGames)
        End If

    End Sub

    ''' <summary>
    ''' Loads the game into G and removes it after confirmation. Both change flags are set because
    ''' removing a game affects both the games and assignments lists.
    ''' </summary>
    Private Sub DeleteGame(IDNoGames As Integer)

        If Not GetGame(IDNoGames, G) Then
            MessageBox.Show("No Game is currently selected.", "No Game selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If AskYesNoCancel("Delete the Game: " & G.Text & "?", "Delete the Game?", True) Then
            XGames.Remove(G.ID)
            blnGamesChanged = True
            blnAsssChanged = True
            InitTables()
        End If
    End Sub

    Private Sub btnAddGames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddGames.Click
        Dim f As New clsGame()
        ' ItemID 0 opens the game form with no existing game.
        f.ItemID = 0
        f.Show(f.ItemID)
        InitTables()
    End Sub

    Private Sub cmb_Games_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlGamesTeamType.SelectedIndexChanged, ddlGamesGame_ID.SelectedIndexChanged, ddlGamesGameSite.SelectedIndexChanged, ddlGamesGameType.SelectedIndexChanged, ddlGamesStatus.SelectedIndexChanged, ddlGamesSchClub.SelectedIndexChanged, ddlGamesRef.SelectedIndexChanged, cmbFunctionsGames.SelectedIndexChanged, ddlGamesTeam.SelectedIndexChanged, ddlGamesDate.SelectedIndexChanged
        ' Changes are ignored until ILoadedGames is 1, so setting the selectors while they load
        ' does not start reloads.
        If ILoadedGames <> 1 Then Exit Sub
        Dim s As ComboBox

        s = CType(sender, ComboBox)
        FixHomeOnly(s)
        ' ILoadedAsss stays 0 while the matching Assignments selectors are set, and returns to 1
        ' before both tables reload. A value is copied only when that selector already lists it.
        ILoadedAsss = 0
        If s Is ddlGamesGame_ID Then
            If ddlAsssGame_ID.Items.Contains(ddlGamesGame_ID.Text) Then ddlAsssGame_ID.Text = ddlGamesGame_ID.Text
        ElseIf s Is ddlGamesSchClub Then
            If ddlAsssSchClub.Items.Contains(ddlGamesSchClub.Text) Then ddlAsssSchClub.Text = ddlGamesSchClub.Text
        ElseIf s Is ddlGamesTeamType Then
            If ddlAsssTeamType.Items.Contains(ddlGamesTeamType.Text) Then ddlAsssTeamType.Text = ddlGamesTeamType.Text
        ElseIf s Is ddlGamesTeam Then
            If ddlAsssTeam.Items.Contains(ddlGamesTeam.Text) Then ddlAsssTeam.Text = ddlGamesTeam.Text
        ElseIf s Is ddlGamesDate Then
            ' curGameDateSel keeps the chosen date text.
            curGameDateSel = ddlGamesDate.Text
            If ddlAsssDate.Items.Contains(ddlGamesDate.Text) Then ddlAsssDate.Text = ddlGamesDate.Text
        ElseIf s Is ddlGamesGameSite Then
            If ddlAsssGameSite.Items.Contains(ddlGamesGameSite.Text) Then ddlAsssGameSite.Text = ddlGamesGameSite.Text
        ElseIf s Is ddlGamesStatus Then
            If ddlAsssStatus.Items.Contains(ddlGamesStatus.Text) Then ddlAsssStatus.Text = ddlGamesStatus.Text
        ElseIf s Is ddlGamesRef Then
            If ddlAsssRef.Items.Contains(ddlGamesRef.Text) Then ddlAsssRef.Text = ddlGamesRef.Text
        ElseIf s Is ddlGamesGameType Then
            If ddlAsssGameType.Items.Contains(ddlGamesGameType.Text) Then ddlAsssGameType.Text = ddlGamesGameType.Text
        End If
        ILoadedAsss = 1
        LoadTableAsss()
        LoadTableGames(False)
    End Sub
End Class
