' Keeps the form's selector rows, lookup tables and list grids in step with user preferences, and
' builds WHERE clauses that narrow each drop-down by the values picked in the others. Load and
' Resize run Setup to lay out the screens, while Activated, Enter and GotFocus call InitTables to
' reload the lists. The Shift routines move whole rows of selectors sideways to open or close a
' gap for the ID combo. GetCmbWhrGames and GetCmbWhrAsss add home-side filters and then hand off
' to GetCmbWhr, which calls AddCmbSetupConstraint once for each other combo and turns the text
' into a "Where" clause. WrtGamesXlsTxtCal writes the Games list to Excel, text or calendar and
' counts the files written in ICnt.
Imports GenSubs.GSubs
Imports System.Math
Imports RSCode
Imports System.ComponentModel
Imports System.IO

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every activation reloads the tables and re-checks both selector rows against the current ID
    ''' preferences, so a preference change takes effect when the form is next shown.
    ''' </summary>
    Private Sub frmAllList_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        InitTables()
        ShiftGameSelectors()
        ShiftAssignmentSelectors()
    End Sub

    '9/22/16
    Sub ShiftGameSelectors()
        ' gc is nonzero only when the layout disagrees with the preference: IDs are on but the ID
        ' combo still shares SchClub's Left (not yet shifted), or IDs are off but it sits left of
        ' SchClub (still shifted). Because of this test a repeat call moves nothing, so the row
        ' never drifts.
        Dim gc As Integer = 0
        If DBPrefs.bShowIDs And frmAll2.ddlGamesGame_ID.Left = frmAll2.ddlGamesSchClub.Left Then
            gc = frmMain.IGameSelectorShift
        ElseIf Not DBPrefs.bShowIDs And frmAll2.ddlGamesGame_ID.Left < frmAll2.ddlGamesSchClub.Left Then
            gc = -frmMain.IGameSelectorShift
        End If
        If gc <> 0 Then
            With frmAll2
                .ddlGamesDate.Left += gc
                .ddlGamesGameSite.Left += gc
                .ddlGamesOnOrAfter.Left += gc
                .ddlGamesRef.Left += gc
                .ddlGamesSchClub.Left += gc
                .ddlGamesStatus.Left += gc
                .ddlGamesTeam.Left += gc
                .ddlGamesTeamType.Left += gc
                .cmbFunctionsGames.Left += gc
                .ddlGamesGameType.Left += gc
                .Label11.Left += gc
                .Label18.Left += gc
                .Label15.Left += gc
                .Label17.Left += gc
                .Label28.Left += gc
                .Label10.Left += gc
                .Label12.Left += gc
                .Label14.Left += gc
                .Label39.Left += gc
                .chkGamesHomeOnly.Left += gc
            End With
        End If
        ' Positions are read and moved on frmAll2, but visibility is set on this form's own ID
        ' combo and label.
        ddlGamesGame_ID.Visible = DBPrefs.bShowIDs
        Label27.Visible = DBPrefs.bShowIDs
    End Sub

    Sub ShiftAssignmentSelectors()
        ' Same test as ShiftGameSelectors, using the assignment ID preference and
        ' frmMain.IAssSelectorShift, so repeated calls move the row at most once per preference
        ' change.
        Dim asc As Integer = 0
        If DBPrefs.bShowAssGameIDs And frmAll2.ddlAsssGame_ID.Left = frmAll2.ddlAsssSchClub.Left Then
            asc = frmMain.IAssSelectorShift
        ElseIf Not DBPrefs.bShowAssGameIDs And frmAll2.ddlAsssGame_ID.Left < frmAll2.ddlAsssSchClub.Left Then
            asc = -frmMain.IAssSelectorShift
        End If
        If asc <> 0 Then
            With frmAll2
                .ddlAsssSchClub.Left += asc
                .ddlAsssTeamType.Left += asc
                .ddlAsssTeam.Left += asc
                .ddlAsssOnOrAfter.Left += asc
                .ddlAsssDate.Left += asc
                .ddlAsssGameSite.Left += asc
                .ddlAsssStatus.Left += asc
                .ddlAsssRef.Left += asc
                .ddlAsssGameType.Left += asc
                .cmbFunctionsAsss.Left += asc
                .lblAmtNotPaid.Left += asc
                .Label25.Left += asc
                .Label19.Left += asc
                .Label22.Left += asc
                .Label21.Left += asc
                .Label29.Left += asc
                .Label24.Left += asc
                .Label26.Left += asc
                .Label23.Left += asc
                .Label40.Left += asc
                .chkAsssHomeOnly.Left += asc
            End With
        End If
        ddlAsssGame_ID.Visible = DBPrefs.bShowAssGameIDs
        Label20.Visible = DBPrefs.bShowAssGameIDs

    End Sub
    ''' <summary>
    ''' ILoaded is set only at the end of Load, so Resize events raised while the form is first
    ''' built do not run Setup twice.
    ''' </summary>
    Private Sub AllList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If ILoaded = 1 Then Setup()
    End Sub

    ''' <summary>
    ''' Setup must run before InitTables because it fills strColumnsGames and the screen layouts the
    ''' loaders use.
    ''' </summary>
    Private Sub AllList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Setup()
        InitTables()

        HP.HelpNamespace = HelpFile

        chkShowImage.Checked = DBPrefs.bShowImagesInGrid
        chkPlayersShowImage.Checked = DBPrefs.bShowImagesInGrid

        ' Set last, so Resize starts re-running Setup only once loading is finished.
        ILoaded = 1

    End Sub

    Public Sub Setup()
        Me.Cursor = Cursors.WaitCursor

        ' Column expressions for the Games grid in display order. G.GameDate appears twice, and
        ' the team names and fees come from Dbo helpers that depend on the club and league counts
        ' and the currency preference.
        strColumnsGames = {"G.Game_ID", "G.DID", Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed), Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed), _
        "G.GameDate", "G.GameDate", _
            "GameSite", "Status", "Score", "Winner", Dbo.SqlCurrency("HRFee", DBPrefs.bPayAsCurrency) & " as HRFee", _
            Dbo.SqlCurrency("RefFee", DBPrefs.bPayAsCurrency) & " as RefFee", "NumberRefs", _
            "R1.Lastname,R1.Firstname", "R2.Lastname,R2.Firstname", "R3.Lastname,R3.Firstname", "R4.Lastname,R4.Firstname", _
            "R5.Lastname,R5.Firstname", "R6.Lastname,R6.Firstname"}

        ' Runs after strColumnsGames is set and before the screen setups, so each setup sees the
        ' current column list and the date-mode lists.
        SetupOnOrAfter()
        ScreenSetupRefs()
        ScreenSetupSchClub()
        ScreenSetupLeagues()
        ScreenSetupTeams()
        ScreenSetupSites()
        ScreenSetupGames()
        ScreenSetupAsss()
        ScreenSetupPlayers()
        ScreenSetupVideos()
        Me.Cursor = Cursors.Default
    End Sub

    Sub SetupOnOrAfter()
        ' Both lists are cleared first so repeated Setup calls from Resize do not pile up entries.
        ' The item order sets the SelectedIndex codes that AddCmbSetupConstraint relies on: 0 On
        ' or After, 1 On, 2 Before, 3 On or Before.
        ddlGamesOnOrAfter.Items.Clear()
        ddlAsssOnOrAfter.Items.Clear()
        ddlGamesOnOrAfter.Items.Add("On or After")
        ddlGamesOnOrAfter.Items.Add("On")
        ddlGamesOnOrAfter.Items.Add("Before")
        ddlGamesOnOrAfter.Items.Add("On or Before")
        ddlAsssOnOrAfter.Items.Add("On or After")
        ddlAsssOnOrAfter.Items.Add("On")
        ddlAsssOnOrAfter.Items.Add("Before")
        ddlAsssOnOrAfter.Items.Add("On or Before")
        ddlGamesOnOrAfter.SelectedIndex = 0
        ddlAsssOnOrAfter.SelectedIndex = 0
    End Sub


    Sub InitAllItemsTables()
        ' Marks every list as changed so InitItems reloads all of them from the database before
        ' the tables are rebuilt.
        blnRefsChanged = True
        blnSchClubsChanged = True
        blnLeaguesChanged = True
        blnTeamsChanged = True
        blnSitesChanged = True
        blnGamesChanged = True
        blnAsssChanged = True
        blnPlayersChanged = True
        blnVideosChanged = True
        InitItemsTables()
    End Sub

    Sub InitAllTables()
        ' Sets the same flags as InitAllItemsTables but skips InitItems, so the item lists are not
        ' re-read from the database here.
        blnRefsChanged = True
        blnSchClubsChanged = True
        blnLeaguesChanged = True
        blnTeamsChanged = True
        blnSitesChanged = True
        blnGamesChanged = True
        blnAsssChanged = True
        blnPlayersChanged = True
        blnVideosChanged = True
        InitTables()
    End Sub

    Sub InitItemsTables()
        ' The item lists load first so InitTables builds from fresh data.
        InitItems()
        InitTables()
    End Sub

    '---------------------------------------------------------
    ' Subroutine calls to load tables and list boxes/controls
    '--------------------------------------------------------
    Sub InitTables()
        ' The Players tab is added or removed to match DBPrefs.bShowPlayerList. The Contains
        ' checks keep it from being added twice or removed when absent.
        Me.Cursor = Cursors.WaitCursor

        initRefs()
        initSchClubs()
        initLeagues()
        initTeams()
        initSites()
        initGames()
        initAsss()
        initVideos()
        If DBPrefs.bShowPlayerList Then
            If Not (TC.TabPages.Contains(PlayersTab)) Then
                TC.TabPages.Add(PlayersTab)
            End If
            ' Forced True so the player list is always rebuilt whenever the tab is shown.
            blnPlayersChanged = True
            initPlayers()
        Else
            If TC.TabPages.Contains(PlayersTab) Then
                TC.TabPages.Remove(PlayersTab)
            End If
        End If
        ' The players menu items in frmMain follow the same preference as the tab.
        frmMain.tsmiViewPlayers.Visible = DBPrefs.bShowPlayerList
        frmMain.tsmiPlayers.Visible = DBPrefs.bShowPlayerList
        frmMain.tsmiEmailPlayers.Visible = DBPrefs.bShowPlayerList
        frmMain.tsmiImportPlayers.Visible = DBPrefs.bShowPlayerList
        frmMain.tsmiCreatePlayers.Visible = DBPrefs.bShowPlayerList
        Me.Cursor = Cursors.Default

    End Sub

    '---------------------------------------------------------------------
    ' Subroutine calls to load clsItem individual Item lists (xxxGlobal)
    '---------------------------------------------------------------------
    Sub InitItems()

        Me.Cursor = Cursors.WaitCursor

        ' Each list is re-read only when its changed flag is set. The flags are not cleared in
        ' this routine.
        If blnRefsChanged Then
            XRefs.GetItemsFromDB()
        End If
        If blnSchClubsChanged Then
            XSchClubs.GetItemsFromDB()
        End If
        If blnLeaguesChanged Then
            XLeagues.GetItemsFromDB()
        End If
        If blnTeamsChanged Then
            XTeams.GetItemsFromDB()
        End If
        If blnSitesChanged Then
            XSites.GetItemsFromDB()
        End If
        If blnGamesChanged Then
            XGames.GetItemsFromDB()
        End If
        If blnAsssChanged Then
            XAsss.GetItemsFromDB()
        End If
        If blnPlayersChanged Then
            XPlayers.GetItemsFromDB()
        End If
        If blnVideosChanged Then
            XVideos.GetItemsFromDB()
        End If

        Me.Cursor = Cursors.Default

    End Sub


    Private Sub AllList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing only hides the form and cancels the close unless gClosing is set, so the same
        ' instance and its loaded lists are reused next time.
        Me.Hide()
        If Not gClosing Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Returns the first cell of the current row as an integer and selects that row. No current row
    ''' gives 0, and any failure such as a Nothing or non-numeric cell is caught and also gives 0.
    ''' </summary>
    Sub GetIDNo(ByRef DG As DataGridView, ByRef IDNo As Int32)
        Try
            If DG.CurrentRow IsNot Nothing Then
                DG.Rows(DG.CurrentRow.Index).Selected = True
                IDNo = Convert.ToInt32(DG.CurrentRow.Cells(0).Value.ToString)
            Else
                IDNo = 0
            End If
        Catch Ex As Exception
            IDNo = 0
        End Try
    End Sub

    ''' <summary>
    ''' Enter and GotFocus also rebuild the tables, so the lists are refreshed each time the form
    ''' gains focus.
    ''' </summary>
    Private Sub AllList_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        InitTables()
    End Sub


    Private Sub AllList_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        InitTables()
    End Sub

    ''' <summary>
    ''' ICnt is a running count of files written across calls. For Excel, ICntStart lets the final
    ''' message appear only if this call actually saved a file.
    ''' </summary>
    Sub WrtGamesXlsTxtCal(ByVal FileName As String, ByVal Dest As String, ByVal bInform As Boolean, ByRef ICnt As Int32)

        If Dest = "Excel" Then
            Dim ICntStart As Int32 = ICnt
            OutputExcel(Subject.Games)
            If Not blnEECancel Then
                Dim Ok2Wrt As Boolean
                Ok2Wrt = True
                ' An existing file is replaced without asking only when
                ' Pref.bExportAutoReplaceFiles is set. Otherwise the user is asked, and a cancel
                ' there also blocks the write.
                If File.Exists(FileName) And Not Pref.bExportAutoReplaceFiles Then
                    OExcelList.Visible = False
                    Ok2Wrt = AskYesNoCancel("Replace " & FileName & "?", "Replace Existing File", Pref.bExportInform)
                    If blnEECancel Then Ok2Wrt = False
                End If
                Try
                    If Ok2Wrt Then
                        ' The old file is deleted first so SaveAs does not raise Excel's own
                        ' overwrite prompt. Any failure is reported and ICnt is not incremented.
                        File.Delete(FileName)
                        OBookList.Saveas(FileName)
                        ICnt += 1
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Export Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Cleanup runs whether or not the save succeeded: open workbooks are closed, alerts
            ' are turned off so Quit shows no prompt, and the forced collection lets the Excel COM
            ' objects be released.
            If OBookList IsNot Nothing Then
                OBookList.Close()
            End If
            If OExcelList IsNot Nothing Then
                For Each workbook In OExcelList.Workbooks
                    workbook.Save()
                    workbook.Close()
                Next
                OExcelList.displayalerts = False
                OExcelList.Quit()
                OExcelList = Nothing
                OBookList = Nothing
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End If

            Application.DoEvents()
            OExcelList = Nothing
            OBookList = Nothing
            ' Choosing Cancel on the result message sets blnEECancel so the caller can stop any
            ' further exports.
            If Not blnEECancel And bInform And ICnt > ICntStart Then
                If (MessageBox.Show(NRowsList.ToString & " " & SingPlrl("Games", NRowsList) & " written to :" & vbCrLf & FileName, NRowsList.ToString & " " & SingPlrl("Games", NRowsList) & _
                                    " written.", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel) Then
                    blnEECancel = True
                    Return
                End If
            End If

        ElseIf Dest = "Text" Then
            ' ICnt goes up only when OutputText reports success.
            If OutputText(FileName, Subject.Games, bInform) Then ICnt += 1
            If blnEECancel Then Return

        ElseIf Dest = "Calendar" Then
            CalFunction(1, ICnt, bInform)

        End If

    End Sub


    ''' <summary>
    ''' With Home Only checked, the chosen school/club and team filter the home side (S1/T1), except
    ''' on the combo now being filled. Quotes in the text are doubled for SQL.
    ''' </summary>
    Private Function GetCmbWhrGames(ByRef cmb As ComboBox, ByVal field As String, ByVal lWhr As String) As String

        ' Add restrictions to other combos
        If chkGamesHomeOnly.Checked Then
            If ddlGamesSchClub.SelectedIndex > 0 And Not (cmb Is ddlGamesSchClub) Then
                lWhr &= " (S1.SchClubName='" & ddlGamesSchClub.Text.Replace("'", "''") & "') and "
            End If
            If ddlGamesTeam.SelectedIndex > 0 And Not (cmb Is ddlGamesTeam) Then
                lWhr &= " (" & Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & "='" & ddlGamesTeam.Text.Replace("'", "''") & "') and "
            End If
        End If

        lWhr = GetCmbWhr(cmb, field, lWhr)

        GetCmbWhrGames = lWhr

    End Function

    ''' <summary>
    ''' With Home Only checked, a school/club and a team picked together reset the school/club
    ''' selector to index 0, so only the team constrains the home side.
    ''' </summary>
    Private Function GetCmbWhrAsss(ByRef cmb As ComboBox, ByVal field As String, ByVal lWhr As String) As String

        ' Add restrictions to other combos (limited to one LHS item)
        If chkAsssHomeOnly.Checked Then
            If ddlAsssSchClub.SelectedIndex > 0 And ddlAsssTeam.SelectedIndex > 0 Then ddlAsssSchClub.SelectedIndex = 0
            If ddlAsssSchClub.SelectedIndex > 0 And Not (cmb Is ddlAsssSchClub) Then
                lWhr &= " (S1.SchClubName='" & ddlAsssSchClub.Text.Replace("'", "''") & "') and "
            End If
            If ddlAsssTeam.SelectedIndex > 0 And Not (cmb Is ddlAsssTeam) Then
                lWhr &= " (" & Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & "='" & ddlAsssTeam.Text.Replace("'", "''") & "') and "
            End If
        End If

        lWhr = GetCmbWhr(cmb, field, lWhr)

        GetCmbWhrAsss = lWhr

    End Function

    ''' <summary>
    ''' Walks the parallel 1-based arrays ddlSelectDropDowns and ActualFldNames, adding one clause
    ''' per other selected combo. Each clause ends in " and ", so the last four characters are cut
    ''' off: " (S1.SchClubName='X') and " becomes "Where  (S1.SchClubName='X') ". An empty string
    ''' stays empty, so no WHERE is added.
    ''' </summary>
    Private Function GetCmbWhr(ByRef cmb As ComboBox, ByVal field As String, ByVal lWhr As String) As String

        Dim value As String
        If cmb.SelectedIndex > 0 Then
            value = cmb.SelectedItem.ToString
        End If

        ' Add restrictions to other combos
        For i As Int32 = 1 To NumCombos
            AddCmbSetupConstraint(cmb, ddlSelectDropDowns(i), ActualFldNames(i), lWhr)
        Next

        If Len(lWhr) > 0 Then lWhr = "Where " & lWhr.Substring(0, lWhr.Length - 4)
        GetCmbWhr = lWhr

    End Function

    ''' <summary>
    ''' GameDate text is parsed with the display date format and turned into a SQL date. Fields
    ''' ending in _ID, or named DID or .DID, go in unquoted. Everything else is run through
    ''' FixSQLConst and quoted.
    ''' </summary>
    Private Function GetConstraintValue(ByVal fldName As String, ByVal Cur As String) As String
        Dim s2 As String
        If fldName = "GameDate" Then
            Dim DateTemp As Date = DateTime.ParseExact(Cur, Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)
            s2 = Dbo.SqlDate(DateTemp)
        ElseIf fldName.EndsWith("_ID") Or fldName = "DID" Or fldName.EndsWith(".DID") Then
            s2 = FixSQLConst(Cur)
        Else
            s2 = "'" & FixSQLConst(Cur) & "'"
        End If
        Return s2
    End Function


    ''' <summary>
    ''' A combo never constrains itself, and an empty combo or one at index 0 adds nothing, so only
    ''' real picks narrow the list.
    ''' </summary>
    Private Sub AddCmbSetupConstraint(ByRef CmbBeingSetup As ComboBox, ByRef OtherCmb As ComboBox, ByVal OtherCmbFieldName As String, ByRef lWhr As String)
        If Not (CmbBeingSetup Is OtherCmb) Then
            If OtherCmb.Items.Count = 0 Then Exit Sub
            If OtherCmb.SelectedIndex <= 0 Then Exit Sub
            ' A field list joined by "|" matches if any one field equals the value. For "A|B" the
            ' clause is "(A with 'None' default = v or B with 'None' default = v) and ", with each
            ' field wrapped by Dbo.SqlNvl.
            If OtherCmbFieldName.Contains("|") Then
                Dim Parts() As String = OtherCmbFieldName.Split("|")
                lWhr &= "("
                For i = 0 To Parts.Length - 1
                    lWhr &= Dbo.SqlNvl(Parts(i), "'None'") & "=" & GetConstraintValue(Parts(i), OtherCmb.SelectedItem.ToString)
                    If i < Parts.Length - 1 Then
                        lWhr &= " or "
                    End If
                Next
                lWhr &= ") and "
            ElseIf OtherCmbFieldName.Contains("GameDate") Then
                ' This reads the On or After selector that belongs to the date combo. d2 is the
                ' following day, for example 03/05 gives d2 = 03/06.
                Dim ooa As ComboBox = If(OtherCmb Is ddlAsssDate, ddlAsssOnOrAfter, ddlGamesOnOrAfter)
                dy = DateTime.ParseExact(OtherCmb.Text, Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                d2 = dy.AddDays(1)
                ' Matches the SetupOnOrAfter order. Index 0 gives >= dy. Index 2 gives < dy. Index
                ' 3 gives < d2, which includes all of dy. Index 1 gives a one-day range from dy up
                ' to d2.
                If ooa.SelectedIndex = 0 Then
                    lWhr &= " (" & OtherCmbFieldName & " >= " & Dbo.SqlDate(dy) & ") and "
                ElseIf ooa.SelectedIndex = 2 Then
                    lWhr &= " (" & OtherCmbFieldName & " < " & Dbo.SqlDate(dy) & ") and "
                ElseIf ooa.SelectedIndex = 3 Then
                    lWhr &= " (" & OtherCmbFieldName & " < " & Dbo.SqlDate(d2) & ") and "
                ElseIf ooa.SelectedIndex = 1 Then
                    ' The upper bound is exclusive, so a time of exactly midnight on d2 is not "On".
                    lWhr &= " (" & OtherCmbFieldName & " >= " & Dbo.SqlDate(dy) & " and " & OtherCmbFieldName & " < " & Dbo.SqlDate(d2) & ") and "
                End If
            ElseIf OtherCmbFieldName.Contains("GameSite") Then
                ' In case GameSite is null -- assume a blank Game has "Home Team Site" as default
                lWhr &= Dbo.SqlNvl(OtherCmbFieldName, "'HomeTeamSite'") & "=" & GetConstraintValue(OtherCmbFieldName, OtherCmb.SelectedItem.ToString) & " and "
            Else
                ' A null field is compared as 'None', so a combo entry of None can match rows with
                ' no value.
                lWhr &= Dbo.SqlNvl(OtherCmbFieldName, "'None'") & "=" & GetConstraintValue(OtherCmbFieldName, OtherCmb.SelectedItem.ToString) & " and "
            End If
        End If
    End Sub


End Class
