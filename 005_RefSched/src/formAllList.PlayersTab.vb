' Emails per-site game schedules to each site's school or club contact, and runs the Teams and
' Players tabs of the list form. The mail run goes through an options dialog, a directory choice
' and a site selection. It then sets up one SMTP client and, for each chosen site, resolves a
' contact, builds a message and sends it after confirmation. The shared blnEECancel flag is
' checked after prompts so that a cancel ends the run. On the Players tab, LoadSelectorsPlayers
' fills six filter combos from the shared Frm/Whr/Sql fields. LoadTablePlayers turns their text
' into a query, binds the grid, then reloads the selectors; the ILoadedPlayers flag keeps combo
' events from reloading the table while the selectors are being filled.
Option Strict Off
Option Explicit On

Imports RefSched.clsGlobals
Imports ET
Imports System.IO
Imports OleDb
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports SqlClient

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FileType picks the path for each site. "Calendar" hands the work to CalFunction, "Text" may
    ''' embed the file in the body, and any other type sends the schedule file as an attachment.
    ''' ReportCnt counts messages actually sent, and the final summary reports it against the number
    ''' of selected sites.
    ''' </summary>
    Public Sub EmailSiteScheds(ByVal FileType As String)
        Dim MM As Net.Mail.MailMessage = Nothing
        Dim SC As New Net.Mail.SmtpClient
        Dim strLastFile As String = ""
        Dim MA As Net.Mail.Attachment = Nothing
        Dim Tbl As DataTable
        Dim ET As clsETEleTab = Nothing
        Dim ReportCnt As Integer = 0

        ' blnEECancel is reset before the dialog so that a cancel from an earlier run does not
        ' stop this one.
        SchedType = "Site"
        blnEECancel = False
        Dim F As New formSiteSchedMailOptions
        F.FileType = FileType
        ' A canceled options dialog ends the method with no summary message.
        If F.ShowDialog <> DialogResult.Cancel Then
            FileDirectory = Pref.SiteExDir
            If Not Pref.bExportUseDefaultDir Then
                Dim s1 As String
                s1 = Pref.SiteExDir
                GetDirLoc(s1, "Directory Location of Site Schedules.")
                ' An empty directory from GetDirLoc ends the run before any site is selected.
                If Len(s1) = 0 Then Exit Sub
                FileDirectory = s1
            End If
            If Pref.bExportSelectItems Then
                '      Select Sites
                frmAll2.TC.SelectedIndex = 4
                ' A grid with fewer rows than the collection count minus one means a filter is
                ' active. For example, with 21 collection entries and 12 grid rows, the user is
                ' offered all sites.
                If frmAll2.TblSites.Rows.Count < (XSites.oItems.Count - 1) Then
                    If AskYesNoCancel("Currently a Subset of Sites are Displayed." & vbCrLf & vbCrLf & _
                                        "Select from All Sites?", "Sites to Select from", Pref.bExportInform) Then
                        frmAll2.btnShowAllSites.PerformClick()
                    End If
                    ' A cancel from the prompt above ends the run without a summary.
                    If blnEECancel Then Exit Sub
                End If
                Tbl = EtSelectSites(ET, "", FileType & " Site Schedules to Email to ADs")
                ' Selecting no sites ends the run with no summary.
                If Tbl.Rows.Count = 0 Then Exit Sub
            Else '    Select All Sites
                ' Without item selection, every site in the freshly initialised table is mailed.
                frmAll2.InitAllTables()
                frmAll2.Show()
                Tbl = frmAll2.TblSites
            End If
            '    set to show all schedules
            frmAll2.TC.SelectedIndex = 5
            ' Full schedules are shown only when both the session flag and the preference are set.
            If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then
                ShowAllGames(True)
            End If
            ' If SetupGmailServer returns False, the loop is skipped, but the summary still
            ' appears, as in "0 of N".
            If SetupGmailServer(SC, MM, False) Then
                For Each R As DataRow In Tbl.Rows
                    ' Column 0 of the selected row is the site ID, and GetSite fills the shared Si
                    ' from it.
                    GetSite(CInt(R.Item(0)), Si)
                    ' A site with no school club still gets a contact. The placeholder has ItemID
                    ' -1 and the general game-site manager address from DBPrefs, so its schedule
                    ' goes to that manager.
                    If Si.SchClubID = 0 Then ' No School Club
                        S = New clsSchClub ' S is populated even if no clubs
                        S.ItemID = -1
                        S.Email = DBPrefs.GenGameSiteMgrEmail
                        S.ADFirstName = "General GameSite"
                        S.ADLastName = "Manager"
                        S.Name = "General GameSite Manager"
                    Else
                        S = XSchClubs.oItems(Si.SchClubID)
                    End If
                    Try
                        ' A new message is built for each site and disposed in the Finally block,
                        ' including when Continue For, Exit For or Exit Sub leaves the Try.
                        MM = New System.Net.Mail.MailMessage()
                        ' For a contact with an empty address, OK skips only this site, while
                        ' Cancel sets blnEECancel and stops the remaining sites.
                        If S.Email.Length = 0 Then ' No Email name found
                            Dim sRet As String
                            If S.ID = -1 Then
                                sRet = S.Text
                            Else
                                sRet = S.Text & " AD"
                            End If
                            sRet &= " has no Email Address specified, so GameSite Schedule email will not be sent for Site:" & vbCrLf & vbCrLf & _
                                             Si.Text
                            If MessageBox.Show(sRet, "AD or General GameSite Manager Missing Email Address",
                                          MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel Then
                                blnEECancel = True
                            End If
                            If blnEECancel Then Exit For
                            Continue For
                        End If
                        MM.To.Add(S.Email)
                        MM.From = New System.Net.Mail.MailAddress(Pref.AssignersEmailAddr)
                        MM.Subject = DBPrefs.Sport & " GameSite Schedule for: " & Si.Text

                        ' In the Calendar branch the message built above is not sent by this
                        ' method; CalFunction receives the running count and the inform
                        ' preference.
                        If FileType = "Calendar" Then
                            CalFunction(2, ReportCnt, Pref.bExportInform)
                        Else
                            ' With bAlwaysWriteSchedules the file is rewritten first, so the
                            ' attachment reflects current games.
                            If bAlwaysWriteSchedules Then
                                AutoExportSiteSched(Si, FileType)
                            End If
                            ' When the expected file is missing, the user may browse for it.
                            ' Declining skips the site, and a cancel leaves the whole method,
                            ' which bypasses ShowAllCmb and the summary.
                            strLastFile = SiteSchedFileName(FileType, Si, False)
                            If Not File.Exists(strLastFile) Then
                                Dim bFileOk As Boolean = AskFileName(strLastFile, "Site Schedule for: " & Si.Text, Pref.SiteExDir, FileType)
                                If blnEECancel Then Exit Sub
                                If Not bFileOk Then Continue For
                            End If
                            Try
                                ' The schedule is embedded only for Text files with the embed
                                ' preference on; every other case attaches the file.
                                If Pref.bEmailTextEmbed And FileType = "Text" Then
                                    MM.Body = "<h1>" & DBPrefs.Sport & " Site Schedule for: " & Si.Text & "</h1>"
                                    EmailTextCalEmbed(MM, strLastFile)
                                Else
                                    MM.Body = "In attached file please find " & DBPrefs.Sport & " Site Schedule for: " & Si.Text
                                    MA = New System.Net.Mail.Attachment(strLastFile)
                                    MM.Attachments.Add(MA)
                                End If
                                ' Only a Yes answer sends the message and increments ReportCnt.
                                ' Declining moves on to the next site.
                                If AskYesNoCancel("Mail " & FileType & " Site Schedule for: " & Si.Text & _
                                            vbCrLf & "to: " & vbCrLf & vbCrLf & S.ADFirstName & " " & S.ADLastName & _
                                            vbCrLf & "Email Address: " & S.Email & "?", "Mail Schedule", Pref.bExportInform) Then
                                    Cursor = Cursors.WaitCursor
                                    SC.Send(MM)
                                    Cursor = Cursors.Default
                                    ReportCnt += 1
                                    If Pref.bExportInform Then
                                        MessageBox.Show("Mail sent with " & FileType & "  Schedule to: " & vbCrLf & vbCrLf & _
                                                        S.ADFirstName & " " & S.ADLastName & _
                                                        vbCrLf & "Email Address: " & S.Email, "Mail Sent.",
                                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If
                                End If
                            Catch ex As Exception
                                ' The cursor is restored here too, so a failed send does not leave
                                ' the wait cursor showing. The loop then continues with the next
                                ' site.
                                Cursor = Cursors.Default
                                ShowEmailErrorMessage(1, ex)
                            End Try
                        End If
                        ' A cancel raised by any prompt for this site stops the remaining sites.
                        If blnEECancel Then Exit For
                    Catch ex As Exception
                        ' Errors outside the send block, such as a malformed address rejected by
                        ' MM.To.Add or MailAddress, are reported, and the loop moves on to the
                        ' next site.
                        MessageBox.Show(ex.Message, "Site Schedule not emailed.",
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Finally
                        ' Disposing the message also releases its attachments and their files.
                        If MM IsNot Nothing Then MM.Dispose()
                    End Try
                Next
            End If
            If bAlwaysWriteSchedules Then
                ShowAllCmb(ddlGamesGameSite)
            End If
            ' After a cancel on the fourth of ten sites with three sent, this shows "3 of 10".
            If blnEECancel Then
                MessageBox.Show("Canceled: Site Schedules Emailed." & vbCrLf & vbCrLf & _
                            ReportCnt.ToString & " of " & Tbl.Rows.Count.ToString & _
                            " Site Schedules were mailed.",
                           "Email Site Schedules Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                MessageBox.Show("Completed: Site Schedules Emailed." & vbCrLf & vbCrLf & _
                            ReportCnt.ToString & " of " & Tbl.Rows.Count.ToString & _
                            " Site Schedules were mailed.",
                           "Email Site Schedules Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    Private Sub TeamsTab_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TeamsTab.Enter
    End Sub


    Private Sub btnShowAllTeams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAllTeams.Click
        ShowAllTeams()
    End Sub

    ''' <summary>
    ''' Resets the four team filter combos to their first entry. The table is reloaded only when
    ''' ILoadedTeams is 1, so nothing is queried before the team selectors are loaded.
    ''' </summary>
    Public Sub ShowAllTeams()
        Cursor.Current = Cursors.WaitCursor
        ddlTeamsClass.SelectedIndex = 0
        ddlTeamsTeamType.SelectedIndex = 0
        ddlTeamsSchClub.SelectedIndex = 0
        cmbFunctionsTeams.SelectedIndex = 0
        If ILoadedTeams = 1 Then Call LoadTableTeams()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Maps the clicked column's display name to an SQL sort expression. The org-type column
    ''' becomes the compound club, league and nickname key, and "League" becomes TeamType. The
    ''' direction comes from the grid's SortOrder. The table itself is not reloaded here.
    ''' </summary>
    Private Sub DGTeams_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGTeams.ColumnHeaderMouseClick
        Dim strTempKeyTeams As String
        strTempKeyTeams = strSortKeyTeams
        strSortKeyTeams = TblTeams.Columns(e.ColumnIndex).ToString
        If strSortKeyTeams = DBPrefs.strOrgType Then strSortKeyTeams = "SchClubName"
        If strSortKeyTeams = "League" Then strSortKeyTeams = "TeamType"
        If strSortKeyTeams = "SchClubName" Then strSortKeyTeams = "SchClubName+RS_Teams.TeamType+RS_Teams.NickName"
        If strSortKeyTeams = "TeamType" Then strSortKeyTeams = "TeamType"
        strSortDirTeams = strSortSql(DGTeams.SortOrder)
    End Sub

    Private Sub btnDeleteTeamsAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTeamsAll.Click
        Dim strMsg As String
        ' A grid row count that differs from the collection count minus one means some teams are
        ' hidden, and the prompt warns that they are deleted too.
        If DGTeams.RowCount <> (XTeams.oItems.Count - 1) Then
            strMsg = "Delete all Teams (Including Undisplayed Teams)?"
        Else
            strMsg = "Delete all Teams?"
        End If
        If MessageBox.Show(strMsg, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Deleting teams marks teams, games and assignments as changed before the item tables
            ' are rebuilt.
            XTeams.DeleteAllItems()
            blnTeamsChanged = True
            blnGamesChanged = True
            blnAsssChanged = True
            Call InitItemsTables()
            MessageBox.Show("All Teams Deleted.", "Teams Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Returns at once when the player list is disabled. ILoadedPlayers stays 0 while the combos
    ''' refill, so their change events do not reload the table, and it becomes 1 only if every combo
    ''' loads. After an exception it stays 0, and filter changes stop reloading the grid.
    ''' </summary>
    Public Sub LoadSelectorsPlayers()
        Try
            If DBPrefs.bShowPlayerList = False Then Exit Sub
            ILoadedPlayers = 0
            NumCombos = 6
            ' Each array is sized NumCombos+1 and used from 1 to 6. ActualFldNames(i) holds the
            ' SQL expression behind ddlSelectDropDowns(i), and index 0 is unused.
            ReDim ActualFldNames(NumCombos), ddlSelectDropDowns(NumCombos)
            ddlSelectDropDowns(1) = ddlPlayersTeam
            ddlSelectDropDowns(2) = ddlPlayersSchClub
            ddlSelectDropDowns(3) = ddlPlayersTeamType
            ddlSelectDropDowns(4) = ddlPlayersNickName
            ddlSelectDropDowns(5) = ddlPlayersPosition
            ddlSelectDropDowns(6) = ddlPlayersClass

            ' The team value joins club, league and nickname with ';', as in
            ' "Central;Varsity;Tigers;". LoadTablePlayers compares against the same concatenation.
            ActualFldNames(1) = "SchClubName+';'+TeamType+';'+NickName+';'"
            ActualFldNames(2) = "SchClubName"
            ActualFldNames(3) = "TeamType"
            ActualFldNames(4) = "NickName"
            ActualFldNames(5) = "PlyrPosition"
            ActualFldNames(6) = "P.Class"

            ' Left joins keep players with no team or club. Whr ends in " and " because it is
            ' passed to GetCmbWhr as the start of each combo's condition.
            Frm = " From ((RS_Players P left join RS_SchClubs S on P.SchClub_ID=S.SchClub_ID)" & _
                    " left join RS_Teams T on P.Team_ID=T.Team_ID) "
            Whr = " P.Chp_ID=" & Chp_ID.ToString & " and "

            Sql = "Select Distinct (SchClubName+';'+TeamType+';'+NickName+';') as TeamName, T.Team_ID " & _
                Frm & GetCmbWhr(ddlPlayersTeam, ActualFldNames(1), Whr)
            LoadCombo(ddlPlayersTeam, Sql, "TeamName", 1)

            Sql = "Select Distinct SchClubName, S.SchClub_ID " & _
                Frm & GetCmbWhr(ddlPlayersSchClub, ActualFldNames(2), Whr)
            LoadCombo(ddlPlayersSchClub, Sql, "SchClubName", 1)

            Sql = "Select Distinct TeamType " & _
                  Frm & GetCmbWhr(ddlPlayersTeamType, ActualFldNames(3), Whr)
            LoadCombo(ddlPlayersTeamType, Sql, "TeamType", 1)

            Sql = "Select Distinct NickName " & _
                  Frm & GetCmbWhr(ddlPlayersNickName, ActualFldNames(4), Whr)
            LoadCombo(ddlPlayersNickName, Sql, "NickName", 1)

            Sql = "Select Distinct PlyrPosition " & _
                Frm & GetCmbWhr(ddlPlayersPosition, ActualFldNames(5), Whr)
            LoadCombo(ddlPlayersPosition, Sql, "PlyrPosition", 1)

            Sql = "Select Distinct P.Class as Class " & _
                Frm & GetCmbWhr(ddlPlayersClass, ActualFldNames(6), Whr)
            LoadCombo(ddlPlayersClass, Sql, "Class", 1)

            ILoadedPlayers = 1
        Catch ex As Exception
            MessageBox.Show("LoadSelectors Players Exception: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the player query from the selector texts, where "ALL" means no filter. Single quotes
    ''' in a selected value are doubled before it is placed in the SQL literal. The club name column
    ''' is aliased to the org-type word, so the grid header shows it.
    ''' </summary>
    Private Sub LoadTablePlayers()
        Dim input As String

        Try
            '      go through the combo boxes in the selector group box at the top left of form
            ' first set the values of the variables used in the loading of the table.
            If DBPrefs.bShowPlayerList = False Then Exit Sub
            input = DBPrefs.strOrgType
            Sel = "Select P.Player_ID,P.DID as PID, "
            If chkPlayersShowImage.Checked Then Sel &= "Image_Content, "
            Sel &= "Firstname,Lastname, S.SchClubName as " & input & ",TeamType as League,NickName,P.PlyrPosition as [Position],P.Class,P.StreetAddr,P.City,P.State,P.Zip,P.HomePhone,P.WorkPhone,P.CellPhone,P.Email "
            Frm = "from ((RS_Players P Left Join  RS_Teams T on P.Team_ID=T.Team_ID) Left Join RS_SchClubs S on P.SchClub_ID=S.SchClub_ID) "
            Whr = "Where P.Chp_ID=" & Chp_ID.ToString
            If ddlPlayersTeam.Text <> "ALL" Then
                Whr &= " and S.SchClubName+';'+TeamType+';'+NickName+';'='" & ddlPlayersTeam.Text.Replace("'", "''") & "' "
            End If

            If ddlPlayersSchClub.Text <> "ALL" Then Whr = Whr & " and S.SchClubName='" & ddlPlayersSchClub.Text.Replace("'", "''") & "' "
            If ddlPlayersTeamType.Text <> "ALL" Then Whr = Whr & " and TeamType='" & ddlPlayersTeamType.Text.Replace("'", "''") & "' "
            If ddlPlayersNickName.Text <> "ALL" Then Whr = Whr & " and NickName='" & ddlPlayersNickName.Text.Replace("'", "''") & "' "
            If ddlPlayersPosition.Text <> "ALL" Then Whr = Whr & " and PlyrPosition='" & ddlPlayersPosition.Text.Replace("'", "''") & "' "
            If ddlPlayersClass.Text <> "ALL" Then Whr = Whr & " and P.Class='" & ddlPlayersClass.Text.Replace("'", "''") & "' "

            ' Show data
            If strSortKeyPlayers.Length = 0 Then strSortKeyPlayers = "S.SchClubName+TeamType+NickName"
            ' The grid column alias PID is mapped back to the real P.DID column for sorting.
            If strSortKeyPlayers = "PID" Then strSortKeyPlayers = "P.DID"
            Grp = ""
            Ord = " Order by " & strSortKeyPlayers & strSortDirPlayers
            Sql = Sel & Frm & Whr
            ' Order by is added only when the sort key appears literally in Sel, or is the
            ' compound default. Any other key leaves the query unsorted.
            If Sel.Contains(strSortKeyPlayers) OrElse strSortKeyPlayers = "S.SchClubName+TeamType+NickName" Then Sql = Sql & Ord

            DGPlayers.DataBindings.Clear()
            If chkPlayersShowImage.Checked Then
                DGPlayers.RowTemplate.Height = 50
            Else
                DGPlayers.RowTemplate = Nothing
            End If
            ' With images on, the columns are cleared and each row's image is resized before
            ' binding, so the grid rebuilds its columns from the resized table.
            TblPlayers = Dbo.GetTab(Sql, "PlayersL1")
            If chkPlayersShowImage.Checked Then
                DGPlayers.Columns.Clear()
                For Each r As DataRow In TblPlayers.Rows
                    ReSizeImg(r)
                Next
            End If
            DGPlayers.DataSource = TblPlayers

            SetGridColors()
            ' The title shows shown over total. With 40 rows loaded and a collection count of 121,
            ' it reads "Players  (40 / 120)".
            lblPlayersGridTitle.Text = "Players  (" & TblPlayers.Rows.Count.ToString & " / " & (XPlayers.oItems.Count - 1).ToString & ")"
            PlayersTab.Text = "Players  (" & (XPlayers.oItems.Count - 1).ToString & ")"
            Label8.Text = DBPrefs.strOrgType
            Label34.Text = DBPrefs.strOrgType

            DGPlayers.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGPlayers.AutoResizeColumns()
            If DGPlayers.RowCount > 0 Then DGPlayers.Rows(0).Selected = True
            ' Player_ID is visible only for admins, and PID only when DBPrefs.bShowIDs is set.
            DGPlayers.Columns("Player_ID").Visible = bAdminShowActualIDs
            DGPlayers.Columns("PID").Visible = DBPrefs.bShowIDs
            ' Mono's grid makes no column for a Byte() field, so there may be no image column.
            If chkPlayersShowImage.Checked AndAlso DGPlayers.Columns.Contains("Image_Content") Then
                DGPlayers.Columns("Image_Content").Visible = chkPlayersShowImage.Checked
                DGPlayers.Columns("Image_Content").HeaderText = "Image"
            End If
        Catch ex As Exception
            ' Clearing the sort key makes the next load fall back to the default club, league and
            ' nickname order.
            strSortKeyPlayers = ""
            MessageBox.Show("AllList LoadTablePlayers Problem: " & ex.Message)
        End Try
        DGPlayers.RowHeadersVisible = True
        ' Selectors are refilled after every table load, even a failed one, and the ILoadedPlayers
        ' guard stops those refills from calling this method again.
        LoadSelectorsPlayers()
    End Sub

    ''' <summary>
    ''' Reloads only when blnPlayersChanged is set, and clears the flag in every case.
    ''' </summary>
    Public Sub initPlayers()
        If blnPlayersChanged Then
            LoadSelectorsPlayers()
            LoadTablePlayers()
        End If
        blnPlayersChanged = False
    End Sub

    Private Sub DGPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGPlayers.Click
        ' Click and cell-change both copy the selected row's ID into IDNoPlayers for the Display
        ' and Delete buttons.
        GetIDNo(DGPlayers, IDNoPlayers)
    End Sub

    Private Sub DGPlayers_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGPlayers.CurrentCellChanged
        GetIDNo(DGPlayers, IDNoPlayers)
    End Sub

    ''' <summary>
    ''' Also handles grid double-clicks. An ID of 0 means no row is selected, so no player opens,
    ''' but the tables are refreshed anyway.
    ''' </summary>
    Private Sub btnDisplayPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayPlayers.Click, DGPlayers.DoubleClick
        Dim F As New clsPlayer
        GetIDNo(DGPlayers, IDNoPlayers)
        If IDNoPlayers <> 0 Then
            F.ItemID = IDNoPlayers
            F.Show(F.ItemID)
        End If
        Call InitTables()
    End Sub

    Private Sub btnDeletePlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePlayers.Click
        Dim F As New clsPlayer
        GetIDNo(DGPlayers, IDNoPlayers)
        ' When GetPlayer finds no player for the ID, the user is told and nothing is removed.
        If Not GetPlayer(IDNoPlayers, F) Then
            MessageBox.Show("No Player is currently selected.", "No Player selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Removal goes ahead only if the player's own check allows it. Players, games and
        ' assignments are then marked changed before the tables are rebuilt.
        If F.IsOkToRemoveFromDB(True) Then
            XPlayers.Remove(IDNoPlayers)
            blnPlayersChanged = True
            blnGamesChanged = True
            blnAsssChanged = True
            Call InitItemsTables()
        End If
    End Sub

    Private Sub btnAddPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPlayers.Click
        Dim F As New clsPlayer
        ' ItemID 0 opens the player view for a new player.
        F.ItemID = 0
        F.Show(F.ItemID)
        Call InitTables()
    End Sub

    ''' <summary>
    ''' One handler serves all six player filters and the image checkbox. It does nothing while
    ''' ILoadedPlayers is 0 during selector loading.
    ''' </summary>
    Private Sub cmbTeamPlayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlPlayersPosition.SelectedIndexChanged, ddlPlayersTeam.SelectedIndexChanged, ddlPlayersNickName.SelectedIndexChanged, ddlPlayersClass.SelectedIndexChanged, ddlPlayersSchClub.SelectedIndexChanged, ddlPlayersTeamType.SelectedIndexChanged, chkPlayersShowImage.CheckedChanged
        If ILoadedPlayers = 1 Then LoadTablePlayers()
    End Sub

    ''' <summary>
    ''' Lays out the tab inside the tab control's display area. The selector group spans the top,
    ''' the grid fills the height between it and the button group, and the button group is centred
    ''' below. For a width of 800 and a button group 300 wide, the group's Left is 250.
    ''' </summary>
    Public Sub ScreenSetupPlayers()
        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height

        With grpSelPlayers
            .Left = 0
            .Top = 0
            .Width = IWidth
        End With

        With DGPlayers
            .Left = 0
            .Top = grpSelPlayers.Top + grpSelPlayers.Height
            .Left = 0
            .Width = IWidth
            .Height = IHeight - (.Top + grpBtnPlayers.Height + 0)
        End With

        With grpBtnPlayers
            .Left = (IWidth - .Width) \ 2
            .Top = DGPlayers.Top + DGPlayers.Height + 0
        End With

    End Sub

End Class
