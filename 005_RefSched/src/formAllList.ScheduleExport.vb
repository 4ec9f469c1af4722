' Exports game schedules as one file per referee, team or site, and drives the Games tab's layout,
' filter reset, sorting and deletion. Each batch export first takes options from a dialog and a
' target folder, which it stores in the shared FileDirectory field. It then gets its items either
' from a selection dialog or from a whole table on clsGlobals.frmAll2. For each item it points
' that form's games filter combo at the item, builds a file name and hands it to
' WrtGamesXlsTxtCal. clsGlobals.blnEECancel can stop a batch between files, and ILoadedGames must
' be 1 before any games reload is attempted. The Auto* functions write a single item's file with
' no dialogs, reusing whatever FileDirectory already holds.
Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps a club filter and a team filter from being active together. If the caller's combo is
    ''' one of the team combos, both club combos are reset; otherwise both team combos are reset.
    ''' ILoadedGames and ILoadedAsss are held at 0 while the combos change and are then set to 1,
    ''' whatever they were before.
    ''' </summary>
    Public Sub FixHomeOnly(cmb As ComboBox)
        ' The non-short-circuit And/Or evaluates every operand. For example, picking a team in
        ' ddlGamesTeam while home-only is checked and a games club is set passes this test and
        ' clears both club combos.
        If (chkGamesHomeOnly.Checked And ddlGamesSchClub.SelectedIndex > 0 And ddlGamesTeam.SelectedIndex > 0) Or (ddlAsssSchClub.SelectedIndex > 0 And ddlAsssTeam.SelectedIndex > 0) Then
            ILoadedGames = 0
            ILoadedAsss = 0
            If cmb Is ddlGamesTeam Or cmb Is ddlAsssTeam Then
                ddlGamesSchClub.SelectedIndex = 0
                ddlAsssSchClub.SelectedIndex = 0
            Else
                ddlGamesTeam.SelectedIndex = 0
                ddlAsssTeam.SelectedIndex = 0
            End If
            ILoadedGames = 1
            ILoadedAsss = 1
        End If
    End Sub


    ''' <summary>
    ''' Stacks the Games tab vertically: the selection group at the top, the grid filling the
    ''' middle, and the button group centred at the bottom. With IWidth 800, IHeight 600, a
    ''' selection group 100 high, and a button group 200 wide by 40 high, the grid gets top 100 and
    ''' height 460. The buttons then sit at left 300, top 560.
    ''' </summary>
    Private Sub ScreenSetupGames()
        grpSelGames.Left = 0
        grpSelGames.Top = 0
        grpSelGames.Width = IWidth

        DGGames.Left = 0
        DGGames.Top = grpSelGames.Top + grpSelGames.Height
        DGGames.Width = IWidth
        DGGames.Height = IHeight - (DGGames.Top + grpBtnGames.Height + 0)

        ' Integer division centres the button group and leaves the odd pixel on the right.
        grpBtnGames.Left = (IWidth - grpBtnGames.Width) \ 2
        grpBtnGames.Top = DGGames.Top + DGGames.Height + 0
    End Sub

    ''' <summary>
    ''' Writes one field in the format chosen by clsGlobals.ITextOutputType. Type 1 writes a
    ''' fixed-width column, type 4 writes an HTML table cell, and any other value writes plain text
    ''' followed by the delimiter.
    ''' </summary>
    Public Sub WriteTextField(Sw As IO.StreamWriter, str As String, bAddDelimiter As Boolean, ICol As Integer)
        If clsGlobals.ITextOutputType = 1 Then
            ' The field is left-aligned and padded to the column width. With IColWid(ICol) = 12
            ' the format becomes "{0,-12:A}", so a 5-character value is followed by 7 spaces.
            Sw.Write("{0,-" & clsGlobals.IColWid(ICol).ToString.Trim & ":A}", str)
        ElseIf clsGlobals.ITextOutputType = 4 Then
            ' Column 0 opens a table row, and a call with bAddDelimiter False closes it. Callers
            ' must therefore pass False only for the last field of a row.
            If ICol = 0 Then
                Sw.Write("<tr>")
            End If
            Sw.Write("<td>" + IIf(clsGlobals.bTextOutputTypeBold, "<b>", "") + str + IIf(clsGlobals.bTextOutputTypeBold, "</b>", "") + "</td>")
            If Not bAddDelimiter Then
                Sw.Write("</tr>")
            End If
        Else
            Sw.Write(str)
            ' No delimiter follows the last field, so a row of n fields carries n-1 delimiters.
            If bAddDelimiter Then Sw.Write(clsGlobals.EEDel)
        End If
    End Sub

    ''' <summary>
    ''' Selecting the Games tab rebuilds its state through initGames each time it is clicked.
    ''' </summary>
    Private Sub GamesTab_Click(sender As Object, e As EventArgs) Handles GamesTab.Click
        initGames()
    End Sub

    Private Sub btnDeleteGamesAll_Click(sender As Object, e As EventArgs) Handles btnDeleteGamesAll.Click
        Dim Message As String
        Dim G As New clsGame
        ' The grid row count is compared with the collection count less one, the same offset the
        ' export subset checks use. When the two differ, the prompt warns that games not shown
        ' will be deleted as well.
        If DGGames.RowCount <> clsGlobals.XGames.oItems.Count - 1 Then
            Message = "Delete all Games (Including Undisplayed Games)?"
        Else
            Message = "Delete all Games?"
        End If
        If MessageBox.Show(Message, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' Both changed flags are set, so games and assignments are both treated as modified.
        ' InitTables then rebuilds the tables from the emptied collection.
        clsGlobals.XGames.DeleteAllItems()
        clsGlobals.blnGamesChanged = True
        clsGlobals.blnAsssChanged = True
        InitTables()
        MessageBox.Show("All Games Deleted.", "Games Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Sorts the games grid and mirrors the sort onto the assignments grid. GameDate columns are
    ''' sorted by reloading both tables with the stored key and direction, while other columns take
    ''' the direction the grid has already applied.
    ''' </summary>
    Private Sub DGGames_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGGames.ColumnHeaderMouseClick
        Dim strPrevSortKeyGames As String = strSortKeyGames
        ' Clicks on columns past the end of strColumnsGames are ignored, so those columns never
        ' change the stored sort key.
        If e.ColumnIndex > strColumnsGames.Length - 1 Then Exit Sub
        strSortKeyGames = strColumnsGames(e.ColumnIndex).ToString
        If strSortKeyGames.Contains("GameDate") Then
            ' Toggles the date direction by hand. " Asc" becomes " Desc", and any other value,
            ' including an empty one, becomes " Asc".
            If strSortDirGames = " Asc" Then
                strSortDirGames = " Desc"
            Else
                strSortDirGames = " Asc"
            End If
            strSortKeyAsss = strSortKeyGames
            strSortDirAsss = strSortDirGames
            LoadTableGames(False)
            LoadTableAsss()
        Else
            ' For non-date columns the grid has sorted itself, so its SortOrder is converted by
            ' strSortSql into the stored direction text.
            strSortDirGames = strSortSql(DGGames.SortOrder)
            If DGAsss.Columns.Contains(DGGames.Columns(e.ColumnIndex).Name) Then
                strSortKeyAsss = strSortKeyGames
                strSortDirAsss = strSortDirGames
                ' The trimmed, lower-cased text "asc" maps to Ascending and every other value to
                ' Descending. The mirror only happens when DGAsss has a column with the same name.
                DGAsss.Sort(DGAsss.Columns(DGGames.Columns(e.ColumnIndex).Name), IIf(strSortDirAsss.Trim.ToLower = "asc", System.ComponentModel.ListSortDirection.Ascending, System.ComponentModel.ListSortDirection.Descending))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the games currently listed in TblGames, using column 0 of each row as the game ID.
    ''' Only IDs for which ChkRemove returns True are counted.
    ''' </summary>
    Private Sub btnDeleteGamesAllDisplayed_Click(sender As Object, e As EventArgs) Handles btnDeleteGamesAllDisplayed.Click
        Dim G As New clsGame
        Dim dr As DataRow
        Dim IndexDR As Integer = -1
        Dim ICountSel As Integer

        If MessageBox.Show("Delete all Games in the current Display List?", "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        For Each dr In TblGames.Rows
            IndexDR = IndexDR + 1
            IDNoGames = CType(dr(0), Integer)
            If clsGlobals.XGames.ChkRemove(IDNoGames) Then ICountSel += 1
        Next
        clsGlobals.blnGamesChanged = True
        clsGlobals.blnAsssChanged = True
        ' The flags are set and the tables are rebuilt even when nothing was removed. The result
        ' message appears only when at least one game was deleted.
        InitItemsTables()
        If ICountSel > 0 Then
            MessageBox.Show(ICountSel.ToString & " Games Deleted.", "Games Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnShowGames_Click(sender As Object, e As EventArgs) Handles btnShowAllGames.Click
        ShowAllGames(False)
    End Sub

    ''' <summary>
    ''' Resets every games filter control to index 0, clears home-only and reloads the table once.
    ''' Nothing happens until ILoadedGames is 1.
    ''' </summary>
    Public Sub ShowAllGames(Optional bExceptDate As Boolean = False)
        If ILoadedGames <> 1 Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ddlGamesGame_ID.SelectedIndex = 0
        ddlGamesStatus.SelectedIndex = 0
        ' With bExceptDate True, the date filter survives unless ddlGamesOnOrAfter is at index 1.
        ' For example, index 0 keeps the chosen date, while index 1 clears it as a False call
        ' would.
        If Not bExceptDate Or ddlGamesOnOrAfter.SelectedIndex = 1 Then
            ddlGamesDate.SelectedIndex = 0
        End If
        ddlGamesRef.SelectedIndex = 0
        ddlGamesSchClub.SelectedIndex = 0
        ddlGamesTeamType.SelectedIndex = 0
        ddlGamesTeam.SelectedIndex = 0
        ddlGamesGameSite.SelectedIndex = 0
        ddlGamesGameType.SelectedIndex = 0
        cmbFunctionsGames.SelectedIndex = 0
        chkGamesHomeOnly.Checked = False
        LoadTableGames(False)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes one referee schedule file per chosen referee, in the format named by FileType.
    ''' </summary>
    Public Sub ExportRefScheds(FileType As String)
        Dim strCalFile As String = ""
        Dim TID As Integer
        Dim IRow As Integer
        Dim TblSelRefs As DataTable
        Dim E As ET.clsETEleTab = Nothing
        Dim dr As DataRow
        Dim strFileDirectory As String

        Try

            clsGlobals.SchedType = "Ref"

            ' The cancel flag is cleared before any prompt. It is read again right after
            ' AskYesNoCancel and after each file is written.
            clsGlobals.blnEECancel = False
            Dim frm As New formRefSchedExportOptions
            frm.FileType = FileType
            If frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' FileDirectory starts as the referee preference folder. When the default folder is
            ' not forced, the user picks one, and an empty choice ends the export before anything
            ' is written.
            FileDirectory = clsGlobals.Pref.RefExDir
            If Not clsGlobals.Pref.bExportUseDefaultDir Then
                strFileDirectory = clsGlobals.Pref.RefExDir
                clsGlobals.GetDirLoc(strFileDirectory, "Directory Location of Ref Schedules.")
                If Len(strFileDirectory) = 0 Then Exit Sub
                FileDirectory = strFileDirectory
            End If

            IRow = 0

            If clsGlobals.Pref.bExportSelectItems Then
                clsGlobals.frmAll2.TC.SelectedIndex = 0
                ' Fewer shown rows than the collection count less one means a filter is active, so
                ' the user is offered the full list before choosing.
                If clsGlobals.frmAll2.TblRefs.Rows.Count < clsGlobals.XRefs.oItems.Count - 1 Then
                    If clsGlobals.AskYesNoCancel("Currently a Subset of Refs are Displayed." & vbCrLf & vbCrLf & "Select from All Refs?", "Refs to Select from", True) Then
                        clsGlobals.frmAll2.ShowAllRefs()
                    End If
                    If clsGlobals.blnEECancel Then Exit Sub
                End If

                TblSelRefs = clsGlobals.EtSelectRefs(E, "Refs to Export to " & FileType & " Schedule Files")
                If TblSelRefs.Rows.Count = 0 Then Exit Sub
            Else
                ' Without item selection, every row of frmAll2's freshly initialised referee table
                ' is exported.
                clsGlobals.frmAll2.InitAllTables()
                clsGlobals.frmAll2.Show()
                TblSelRefs = clsGlobals.frmAll2.TblRefs
            End If
            clsGlobals.frmAll2.TC.SelectedIndex = 5
            ' With full schedules forced, every games filter except the date is cleared before the
            ' loop narrows the list per referee.
            If clsGlobals.Pref.bAlwaysExportFullSchedules Then
                ShowAllGames(True)
            End If
            For Each dr In TblSelRefs.Rows
                TID = Convert.ToInt32(dr(0))
                ' GetItem loads the referee into the shared clsGlobals.R, which the file name and
                ' the later writes read. Rows whose text is "(new)" are skipped.
                clsGlobals.XRefs.GetItem(TID, clsGlobals.R)
                If clsGlobals.R.Text = "(new)" Then
                    Continue For
                End If

                ' A match must be above index 0, so a referee found at index 0 or not found at all
                ' (-1) is not selected. In that case the games table is reloaded instead, provided
                ' ILoadedGames is 1.
                If clsGlobals.frmAll2.ddlGamesRef.FindStringExact(clsGlobals.R.Text) > 0 Then
                    clsGlobals.frmAll2.ddlGamesRef.Text = clsGlobals.R.Text
                Else
                    If ILoadedGames = 1 Then LoadTableGames(True)
                End If

                ' Passing True lets an existing file of the same name be deleted first when
                ' auto-replace is on.
                strCalFile = RefSchedFileName(FileType, clsGlobals.R, True)
                clsGlobals.frmAll2.WrtGamesXlsTxtCal(strCalFile, FileType, clsGlobals.Pref.bExportInform, IRow)
                ' A cancel during one file ends the loop, and the files already written stay in
                ' the folder.
                If clsGlobals.blnEECancel Then Exit For
            Next

            ' ShowAllCmb gets the referee combo after the loop, because the loop left it set to
            ' the last referee exported.
            ShowAllCmb(ddlGamesRef)

            ' The summary reports IRow as the number of schedules written and names FileDirectory,
            ' for both a cancelled and a completed export.
            If clsGlobals.blnEECancel Then
                MessageBox.Show("Canceled: Ref Schedules Export to " & FileType & " Files." & vbCrLf & vbCrLf & IRow.ToString & " Ref Schedules were written to directory:" & vbCrLf & FileDirectory, FileType & " Files Export Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Ref Schedules Export to " & FileType & " Files." & vbCrLf & vbCrLf & IRow.ToString & " Ref Schedules were written to directory:" & vbCrLf & FileDirectory, FileType & " Files Export Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Any exception ends the whole batch with one message, and files written before it
            ' remain.
            MessageBox.Show("Unexpected Exception while Exporting Ref Schedules to " & FileType & "." & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Builds FileDirectory\Firstname_Lastname_Sched.&lt;ext&gt;. Excel uses the ExcelExt
    ''' preference, and calendar uses html or jpg. Any other FileType, compared case-insensitively,
    ''' gives html or txt. For example, "D:\Out", "First" and "Last" as text give
    ''' D:\Out\First_Last_Sched.txt.
    ''' </summary>
    Public Function RefSchedFileName(FileType As String, R As clsRef, bDeleteExisting As Boolean) As String
        Dim strCalFile As String
        strCalFile = FileDirectory & "\" & R.Firstname & "_" & R.Lastname & "_Sched."
        If FileType.ToLower = "excel" Then
            strCalFile = strCalFile & clsGlobals.Pref.ExcelExt
        ElseIf FileType.ToLower = "calendar" Then
            ' Calendar files replace the base name and add the entry of Cal.strMonths at
            ' Cal.IMonth, so each month gets its own file.
            strCalFile = FileDirectory & "\" & R.Firstname & "_" & R.Lastname & "_" & clsGlobals.Cal.strMonths(clsGlobals.Cal.IMonth) & "_Sched_Cal."
            If clsGlobals.Pref.bCalFilesAsHtml Then
                strCalFile = strCalFile & "html"
            Else
                strCalFile = strCalFile & "jpg"
            End If
        Else
            If clsGlobals.bTextFilesAsHtml Then
                ' The html text branch also sets ITextOutputType to 4, so WriteTextField writes
                ' table cells for this file.
                clsGlobals.ITextOutputType = 4
                strCalFile = strCalFile & "html"
            Else
                strCalFile = strCalFile & "txt"
            End If
        End If

        ' Deletion needs both the argument and the auto-replace preference. If deletion fails, a
        ' message is shown and the name is still returned.
        If bDeleteExisting Then
            Try
                If clsGlobals.Pref.bExportAutoReplaceFiles And IO.File.Exists(strCalFile) Then
                    IO.File.Delete(strCalFile)
                End If
            Catch ex As Exception
                MessageBox.Show("Problem Deleting File: " & strCalFile & vbCrLf & vbCrLf & ex.Message)
            End Try
        End If
        Return strCalFile
    End Function

    ''' <summary>
    ''' Applies the same naming and deletion rules as RefSchedFileName, with the team's Text as the
    ''' base name.
    ''' </summary>
    Public Function TeamSchedFileName(FileType As String, T As clsTeam, bDeleteExisting As Boolean) As String
        Dim strCalFile As String
        strCalFile = FileDirectory & "\" & T.Text & "_Sched."
        If FileType.ToLower = "excel" Then
            strCalFile = strCalFile & clsGlobals.Pref.ExcelExt
        ElseIf FileType.ToLower = "calendar" Then
            strCalFile = FileDirectory & "\" & T.Text & "_" & clsGlobals.Cal.strMonths(clsGlobals.Cal.IMonth) & "_Sched_Cal."
            If clsGlobals.Pref.bCalFilesAsHtml Then
                strCalFile = strCalFile & "html"
            Else
                strCalFile = strCalFile & "jpg"
            End If
        Else
            If clsGlobals.bTextFilesAsHtml Then
                clsGlobals.ITextOutputType = 4
                strCalFile = strCalFile & "html"
            Else
                strCalFile = strCalFile & "txt"
            End If
        End If

        If bDeleteExisting Then
            Try
                If clsGlobals.Pref.bExportAutoReplaceFiles And IO.File.Exists(strCalFile) Then
                    IO.File.Delete(strCalFile)
                End If
            Catch ex As Exception
                MessageBox.Show("Problem Deleting File: " & strCalFile & vbCrLf & vbCrLf & ex.Message)
            End Try
        End If
        Return strCalFile
    End Function

    ''' <summary>
    ''' Applies the same naming and deletion rules, with the site's Text as the base name, while the
    ''' games filter matches on GameSite.
    ''' </summary>
    Public Function SiteSchedFileName(FileType As String, Si As clsSite, bDeleteExisting As Boolean) As String
        Dim strCalFile As String
        strCalFile = FileDirectory & "\" & Si.Text & "_Sched."
        If FileType.ToLower = "excel" Then
            strCalFile = strCalFile & clsGlobals.Pref.ExcelExt
        ElseIf FileType.ToLower = "calendar" Then
            strCalFile = FileDirectory & "\" & Si.Text & "_" & clsGlobals.Cal.strMonths(clsGlobals.Cal.IMonth) & "_Sched_Cal."
            If clsGlobals.Pref.bCalFilesAsHtml Then
                strCalFile = strCalFile & "html"
            Else
                strCalFile = strCalFile & "jpg"
            End If
        Else
            If clsGlobals.bTextFilesAsHtml Then
                clsGlobals.ITextOutputType = 4
                strCalFile = strCalFile & "html"
            Else
                strCalFile = strCalFile & "txt"
            End If
        End If

        If bDeleteExisting Then
            Try
                If clsGlobals.Pref.bExportAutoReplaceFiles And IO.File.Exists(strCalFile) Then
                    IO.File.Delete(strCalFile)
                End If
            Catch ex As Exception
                MessageBox.Show("Problem Deleting File: " & strCalFile & vbCrLf & vbCrLf & ex.Message)
            End Try
        End If
        Return strCalFile
    End Function

    ''' <summary>
    ''' Exports one referee without dialogs into the current FileDirectory, with the inform flag
    ''' False. It returns True after the write and False after showing any exception.
    ''' </summary>
    Public Function AutoExportRefSched(R As clsRef, FileType As String) As Boolean
        Dim strCalFile As String = ""
        Dim IRow As Integer
        Try
            ' blnEEAsk is cleared before writing, whatever SchedType holds.
            clsGlobals.blnEEAsk = False
            If clsGlobals.frmAll2.ddlGamesRef.FindStringExact(R.Text) > 0 Then
                clsGlobals.frmAll2.ddlGamesRef.Text = R.Text
            Else
                If ILoadedGames = 1 Then LoadTableGames(True)
            End If

            strCalFile = RefSchedFileName(FileType, R, True)
            clsGlobals.frmAll2.WrtGamesXlsTxtCal(strCalFile, FileType, False, IRow)
            Return True
        Catch ex As Exception
            MessageBox.Show("Problem AutoExporting File: " & strCalFile & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Batch team export. It follows the same steps as ExportRefScheds but uses tab 3, the
    ''' show-all-teams button, EtSelectTeams, clsGlobals.T and the team combo.
    ''' </summary>
    Public Sub ExportTeamScheds(FileType As String)
        Dim strCalFile As String = ""
        Dim IRow As Integer
        Dim TblSelTeams As DataTable
        Dim E As ET.clsETEleTab = Nothing
        Dim dr As DataRow
        Dim strFileDirectory As String

        Try
            clsGlobals.SchedType = "Team"

            clsGlobals.blnEECancel = False
            Dim frm As New formTeamSchedExportOptions
            frm.FileType = FileType
            If frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            FileDirectory = clsGlobals.Pref.TeamExDir
            If Not clsGlobals.Pref.bExportUseDefaultDir Then
                strFileDirectory = clsGlobals.Pref.TeamExDir
                clsGlobals.GetDirLoc(strFileDirectory, "Directory Location of Team Schedules.")
                If Len(strFileDirectory) = 0 Then Exit Sub
                FileDirectory = strFileDirectory
            End If

            IRow = 0

            If clsGlobals.Pref.bExportSelectItems Then
                clsGlobals.frmAll2.TC.SelectedIndex = 3
                ' Subset detection compares shown team rows with the collection count less one. A
                ' Yes answer clicks the form's show-all-teams button.
                If clsGlobals.frmAll2.TblTeams.Rows.Count < clsGlobals.XTeams.oItems.Count - 1 Then
                    If clsGlobals.AskYesNoCancel("Currently a Subset of Teams are Displayed." & vbCrLf & vbCrLf & "Select from All Teams?", "Teams to Select from", True) Then
                        clsGlobals.frmAll2.btnShowAllTeams.PerformClick()
                    End If
                    If clsGlobals.blnEECancel Then Exit Sub
                End If

                TblSelTeams = clsGlobals.EtSelectTeams(E, "", "Teams to Export to " & FileType & " Schedule files")
                If TblSelTeams.Rows.Count = 0 Then Exit Sub
            Else
                clsGlobals.frmAll2.InitAllTables()
                clsGlobals.frmAll2.Show()
                TblSelTeams = clsGlobals.frmAll2.TblTeams
            End If
            clsGlobals.frmAll2.TC.SelectedIndex = 5
            If clsGlobals.Pref.bAlwaysExportFullSchedules Then
                ShowAllGames(True)
            End If
            For Each dr In TblSelTeams.Rows
                ' GetTeam fills the shared clsGlobals.T, and teams whose text is "(new)" are
                ' skipped.
                clsGlobals.GetTeam(Convert.ToInt32(dr(0)), clsGlobals.T)
                If clsGlobals.T.Text = "(new)" Then
                    Continue For
                End If

                ' As with referees, only a match above index 0 selects the team. Otherwise the
                ' games table is reloaded when ILoadedGames is 1.
                If clsGlobals.frmAll2.ddlGamesTeam.FindStringExact(clsGlobals.T.Text) > 0 Then
                    clsGlobals.frmAll2.ddlGamesTeam.Text = clsGlobals.T.Text
                Else
                    If ILoadedGames = 1 Then LoadTableGames(True)
                End If

                strCalFile = TeamSchedFileName(FileType, clsGlobals.T, True)
                clsGlobals.frmAll2.WrtGamesXlsTxtCal(strCalFile, FileType, clsGlobals.Pref.bExportInform, IRow)
                If clsGlobals.blnEECancel Then Exit For
            Next

            ' The team combo, which the loop left on the last team exported, goes to ShowAllCmb.
            ShowAllCmb(ddlGamesTeam)

            If clsGlobals.blnEECancel Then
                MessageBox.Show("Canceled: Team Schedules Export to " & FileType & " Files." & vbCrLf & vbCrLf & IRow.ToString & " Team Schedules were written to directory:" & vbCrLf & FileDirectory, FileType & " Files Export Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Team Schedules Export to " & FileType & " Files." & vbCrLf & vbCrLf & IRow.ToString & " Team Schedules were written to directory:" & vbCrLf & FileDirectory, FileType & " Files Export Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Team Schedules to " & FileType & "." & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Exports one team into the current FileDirectory and returns True, or False after showing an
    ''' exception.
    ''' </summary>
    Public Function AutoExportTeamSched(T As clsTeam, FileType As String) As Boolean
        Dim strCalFile As String = ""
        Dim IRow As Integer
        Try
            ' Unlike the referee and site versions, blnEEAsk is cleared here only when SchedType
            ' is "Team".
            If clsGlobals.SchedType = "Team" Then clsGlobals.blnEEAsk = False
            If clsGlobals.frmAll2.ddlGamesTeam.FindStringExact(T.Text) > 0 Then
                clsGlobals.frmAll2.ddlGamesTeam.Text = T.Text
            Else
                If ILoadedGames = 1 Then LoadTableGames(True)
            End If

            strCalFile = TeamSchedFileName(FileType, T, True)
            clsGlobals.frmAll2.WrtGamesXlsTxtCal(strCalFile, FileType, False, IRow)
            Return True
        Catch ex As Exception
            MessageBox.Show("Problem AutoExporting File: " & strCalFile & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Exports one site into the current FileDirectory. When the site has a club, it also sets that
    ''' club and home-only, so only that club's home games at the site are written.
    ''' </summary>
    Public Function AutoExportSiteSched(Si As clsSite, FileType As String) As Boolean
        Dim strCalFile As String = ""
        Dim IRow As Integer
        Try
            clsGlobals.blnEEAsk = False
            ' The previous site's club filter is cleared first, so the site list holds every site.
            ' The guard keeps SelectedIndex = 0 from failing on an empty list.
            If clsGlobals.frmAll2.ddlGamesSchClub.Items.Count > 0 Then clsGlobals.frmAll2.ddlGamesSchClub.SelectedIndex = 0
            ' Home-only is cleared first, so a site with no club is not left filtered by an
            ' earlier site's home-only setting.
            chkGamesHomeOnly.Checked = False
            If clsGlobals.frmAll2.ddlGamesGameSite.FindStringExact(Si.GameSite) > 0 Then
                clsGlobals.frmAll2.ddlGamesGameSite.Text = Si.GameSite
                ' Only a positive SchClubID is looked up. oItems is indexed directly by that ID,
                ' and the club's text then selects the games club filter.
                If Si.SchClubID > 0 Then
                    clsGlobals.S = clsGlobals.XSchClubs.oItems(Si.SchClubID)
                    clsGlobals.frmAll2.ddlGamesSchClub.Text = clsGlobals.S.Text
                    chkGamesHomeOnly.Checked = True
                End If
            Else
                If ILoadedGames = 1 Then LoadTableGames(True)
            End If

            strCalFile = SiteSchedFileName(FileType, Si, True)
            clsGlobals.frmAll2.WrtGamesXlsTxtCal(strCalFile, FileType, False, IRow)
            Return True
        Catch ex As Exception
            MessageBox.Show("Problem AutoExporting File: " & strCalFile & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Batch site export, following ExportRefScheds with tab 4, the show-all-sites button,
    ''' EtSelectSites and clsGlobals.Si. Unlike AutoExportSiteSched, it filters by GameSite alone
    ''' and never sets a club or home-only.
    ''' </summary>
    Public Sub ExportSiteScheds(FileType As String)
        Dim strCalFile As String = ""
        Dim IRow As Integer
        Dim TblSelSites As DataTable
        Dim E As ET.clsETEleTab = Nothing
        Dim dr As DataRow
        Dim strFileDirectory As String

        Try
            clsGlobals.SchedType = "Site"

            clsGlobals.blnEECancel = False
            Dim frm As New formSiteSchedExportOptions
            frm.FileType = FileType
            If frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            FileDirectory = clsGlobals.Pref.SiteExDir
            If Not clsGlobals.Pref.bExportUseDefaultDir Then
                strFileDirectory = clsGlobals.Pref.SiteExDir
                clsGlobals.GetDirLoc(strFileDirectory, "Directory Location of Site Schedules.")
                If Len(strFileDirectory) = 0 Then Exit Sub
                FileDirectory = strFileDirectory
            End If

            IRow = 0

            If clsGlobals.Pref.bExportSelectItems Then
                clsGlobals.frmAll2.TC.SelectedIndex = 4
                ' A subset is detected by comparing shown site rows with the collection count less
                ' one. A Yes answer clicks the show-all-sites button.
                If clsGlobals.frmAll2.TblSites.Rows.Count < clsGlobals.XSites.oItems.Count - 1 Then
                    If clsGlobals.AskYesNoCancel("Currently a Subset of Sites are Displayed." & vbCrLf & vbCrLf & "Select from All Sites?", "Sites to Select from", True) Then
                        clsGlobals.frmAll2.btnShowAllSites.PerformClick()
                    End If
                    If clsGlobals.blnEECancel Then Exit Sub
                End If

                TblSelSites = clsGlobals.EtSelectSites(E, "", "Sites to Export to " & FileType & " Schedule files")
                If TblSelSites.Rows.Count = 0 Then Exit Sub
            Else
                clsGlobals.frmAll2.InitAllTables()
                clsGlobals.frmAll2.Show()
                TblSelSites = clsGlobals.frmAll2.TblSites
            End If
            clsGlobals.frmAll2.TC.SelectedIndex = 5
            If clsGlobals.Pref.bAlwaysExportFullSchedules Then
                ShowAllGames(True)
            End If
            For Each dr In TblSelSites.Rows
                clsGlobals.GetSite(Convert.ToInt32(dr(0)), clsGlobals.Si)
                If clsGlobals.Si.Text = "(new)" Then
                    Continue For
                End If

                ' The filter matches on GameSite rather than Text, and again a match at index 0 or
                ' no match falls back to reloading the games table.
                If clsGlobals.frmAll2.ddlGamesGameSite.FindStringExact(clsGlobals.Si.GameSite) > 0 Then
                    clsGlobals.frmAll2.ddlGamesGameSite.Text = clsGlobals.Si.GameSite
                Else
                    If ILoadedGames = 1 Then LoadTableGames(True)
                End If

                strCalFile = SiteSchedFileName(FileType, clsGlobals.Si, True)
                clsGlobals.frmAll2.WrtGamesXlsTxtCal(strCalFile, FileType, clsGlobals.Pref.bExportInform, IRow)
                If clsGlobals.blnEECancel Then Exit For
            Next

            ' The site combo, left on the last site exported, goes to ShowAllCmb before the
            ' summary is shown.
            ShowAllCmb(ddlGamesGameSite)

            If clsGlobals.blnEECancel Then
                MessageBox.Show("Canceled: Site Schedules Export to " & FileType & " Files." & vbCrLf & vbCrLf & IRow.ToString & " Site Schedules were written to directory:" & vbCrLf & FileDirectory, FileType & " Files Export Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Site Schedules Export to " & FileType & " Files." & vbCrLf & vbCrLf & IRow.ToString & " Site Schedules were written to directory:" & vbCrLf & FileDirectory, FileType & " Files Export Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Site Schedules to " & FileType & "." & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
