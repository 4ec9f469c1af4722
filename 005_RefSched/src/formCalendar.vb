' Shows one month of the game schedule for a selected ref, team or game site, and saves, prints or
' emails that month's calendar as an HTML page or a JPEG image. The three selector lists are
' filled from SQL built here. Each list's WHERE clause combines the championship, an optional
' from-today date limit, and the choices in the other two selectors, so a choice in one list
' narrows the other two. Any selector change goes through ExportCal, which reloads the lists and
' redraws through the shared Cal object. The flags bDoExport and ILoadedGames stop that path from
' running again while selections are being set in code. Batch print, export and email step
' Cal.IMonth from Cal.IFirstMonth to Cal.ILastMonth and stop early once blnEECancel is set.
Imports System.ComponentModel
Imports RSCode
Imports GenSubs
Imports ET
Imports System.Net.Mail
Imports System.Globalization

Public Class formCalendar
    Private FrmPlotObj As Graphics = Me.CreateGraphics()
    Public IDisplayTop As Integer   ' Display Top
    Public IDNoGames As Integer   ' Display Left of Grid (1-292)
    ''' <summary>
    ''' Also set back to 0 at the start of every LoadSelectorsGames call. ExportCal, the month
    ''' selector and the past-games checkbox all ignore events while it is 0, so selection changes
    ''' made by the reload itself do not start another reload.
    ''' </summary>
    Public ILoadedGames As Integer '=0 until game selectors are loaded
    Public TblGames As DataTable
    ''' <summary>
    ''' Sort column used by LoadTableGames. When empty it falls back to GameDate, and any
    ''' "RS_Games." prefix is rewritten to the G alias.
    ''' </summary>
    Public strSortKeyGames As String = ""
    Public strSortDirGames As String = " Asc"
    Public Shared PrintFont As Font
    Public Shared FiletoPrint As System.IO.StreamReader
    Public Shared PrintFilename As String
    Public Shared pd As New Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Count of selector combos. The two arrays below are sized from it and used from index 1, so
    ''' slot 0 stays unused.
    ''' </summary>
    Public NumCombos As Integer
    Public ddlSelectDropDowns(NumCombos) As ComboBox
    ''' <summary>
    ''' Runs parallel to ddlSelectDropDowns: entry i is the SQL expression that combo i filters on.
    ''' An entry holding "|" lists several expressions joined with OR.
    ''' </summary>
    Public ActualFldNames() As String
    ''' <summary>
    ''' R, T and Si are filled by reference through GetCalFileName and the Find lookups, then reused
    ''' by the email methods.
    ''' </summary>
    Public R As clsRef = Nothing
    Public T As clsTeam = Nothing
    Public Si As clsSite
    ''' <summary>
    ''' Set by GetCalFileName to 1 (ref), 2 (team) or 3 (site). EmailCals reads it to choose which
    ''' recipient gets the mail.
    ''' </summary>
    Public ICalFiletype As Integer
    ''' <summary>
    ''' Stays False until Load finishes, so resize events raised while the form is first being laid
    ''' out do not redraw the calendar.
    ''' </summary>
    Public bLoaded As Boolean = False
    ''' <summary>
    ''' While False, selector change events skip ExportCal. This lets ExportCalIndiv set a combo's
    ''' text without starting a reload before its own final call.
    ''' </summary>
    Public bDoExport As Boolean = True
    Private Sub PaintHandler(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
    End Sub

    ''' <summary>
    ''' Makes the form visible if it was hidden, then runs DisplayForm on every call.
    ''' </summary>
    Public Sub MyShow()
        If Not (Me.Visible) Then
            Me.Show()
        End If
        DisplayForm()
    End Sub
    Public Sub DisplayForm()
    End Sub

    ''' <summary>
    ''' Cancelling the close and hiding the form keeps this instance alive, along with its
    ''' selections, loaded lists and printer settings, so MyShow can show it again.
    ''' </summary>
    Private Sub formCalendar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Hide()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' The order matters: Cal is sized first, then the selector lists are filled, then the first
    ''' draw is forced. bLoaded is set only at the end, so Resize stays idle until here.
    ''' </summary>
    Private Sub formCalendar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IDisplayTop = grpSelAsss.Bottom
        Cal.InitialSize()
        LoadSelectorsGames()
        Cal.bFormChanged = True
        Cal.ShowCalHtml()
        bLoaded = True
    End Sub

    Private Sub formCalendar_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Sets bFormChanged before ShowCalHtml, as every redraw in this form does after a size,
        ' month or selection change.
        If bLoaded Then
            Cal.bFormChanged = True
            Cal.ShowCalHtml()
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the first month of the schedule range and forces a redraw.
    ''' </summary>
    Private Sub tsbFirstMonth_Click(sender As Object, e As EventArgs)
        Cal.IMonth = Cal.IFirstMonth
        Cal.bFormChanged = True
        Cal.ShowCalHtml()
    End Sub
    Private Sub tsbLast_Click(sender As Object, e As EventArgs)
        Cal.IMonth = Cal.ILastMonth
        Cal.bFormChanged = True
        Cal.ShowCalHtml()
    End Sub
    Private Sub tsbPreviousMonth_Click(sender As Object, e As EventArgs)
        ' Clamped to the range, so at the first month this only redraws the same month.
        If Cal.IMonth > Cal.IFirstMonth Then Cal.IMonth -= 1
        Cal.bFormChanged = True
        Cal.ShowCalHtml()
    End Sub
    Private Sub tsbNextMonth_Click(sender As Object, e As EventArgs)
        ' Clamped at Cal.ILastMonth. At the last month the click still redraws but does not move.
        If Cal.IMonth < Cal.ILastMonth Then Cal.IMonth += 1
        Cal.bFormChanged = True
        Cal.ShowCalHtml()
    End Sub
    ''' <summary>
    ''' Builds the WHERE clause for filling one combo. It starts from the base conditions in lWhr
    ''' and adds a condition for every other combo that has a real selection. lWhr is passed ByVal,
    ''' so the caller's base string is unchanged and each call starts from the same base.
    ''' </summary>
    Private Function GetCmbWhr(ByRef cmb As ComboBox, ByVal field As String, lWhr As String) As String
        Dim strData As String
        Dim iDD As Integer

        If cmb.SelectedIndex > 0 Then
            strData = cmb.SelectedItem.ToString
        End If
        ' For each of the combo-boxes that have been selected, add a constraint on this combo-box values
        For iDD = 1 To NumCombos
            AddCmbSetupConstraint(cmb, ddlSelectDropDowns(iDD), ActualFldNames(iDD), lWhr)
        Next
        ' Every fragment ends in " and ". Dropping the last four characters removes the final "and
        ' " and leaves a space. For example, " G.Chp_ID=5 and GameSite='Park' and " becomes "Where
        ' G.Chp_ID=5 and GameSite='Park' ". If no condition was added, an empty string is returned
        ' and the query has no WHERE clause.
        If Len(lWhr) > 0 Then
            lWhr = "Where " + lWhr.Substring(0, lWhr.Length - 4)
        End If
        Return lWhr
    End Function
    ''' <summary>
    ''' Adds one condition taken from OtherCmb to lWhr. The combo being filled is skipped so its own
    ''' choice does not shrink its own list. An empty combo, or one at index 0 (the unfiltered
    ''' entry), adds nothing.
    ''' </summary>
    Private Sub AddCmbSetupConstraint(ByRef CmbBeingSetup As ComboBox, ByRef OtherCmb As ComboBox, OtherCmbFieldName As String, ByRef lWhr As String)
        Dim Sp() As String
        If CmbBeingSetup Is OtherCmb Then Return
        If OtherCmb.Items.Count <= 0 Then Return
        If OtherCmb.SelectedIndex <= 0 Then Return
        ' The team field holds a home expression and a visitor expression separated by "|". With
        ' "A|B" and the selection Tigers, this builds "(A='Tigers' or B='Tigers') and ", which
        ' matches the team on either side of a game.
        If OtherCmbFieldName.Contains("|") Then
            Sp = OtherCmbFieldName.Split("|")
            lWhr += "("
            For i = 0 To Sp.Length - 1
                lWhr += Sp(i) + "=" + GetConstraintValue(Sp(i), OtherCmb.SelectedItem.ToString)
                If i < Sp.Length - 1 Then lWhr += " or "
            Next
            lWhr += ") and "
        Else
            lWhr += OtherCmbFieldName + "=" + GetConstraintValue(OtherCmbFieldName, OtherCmb.SelectedItem.ToString) + " and "
        End If
    End Sub

    ''' <summary>
    ''' Formats a selected combo value as a SQL literal by field type. GameDate is parsed with the
    ''' display date pattern and then formatted by Dbo.SqlDate. Fields ending in _ID are left
    ''' unquoted as numbers. All other fields are wrapped in single quotes after GSubs.FixSQLConst.
    ''' </summary>
    Private Function GetConstraintValue(ByVal fldName As String, Cur As String) As String
        Dim strConstraintVal As String
        Dim dDate As Date
        If fldName = "GameDate" Then
            ' ParseExact throws if the text does not match Pref.Display_mmddyy_Date exactly. The
            ' invariant culture keeps month names and separators the same on any locale.
            dDate = Date.ParseExact(Cur, Pref.Display_mmddyy_Date, DateTimeFormatInfo.InvariantInfo)
            strConstraintVal = Dbo.SqlDate(dDate)

        ElseIf fldName.EndsWith("_ID") Then
            strConstraintVal = GSubs.FixSQLConst(Cur)
        Else
            strConstraintVal = "'" & GSubs.FixSQLConst(Cur) & "'"
        End If
        Return strConstraintVal
    End Function


    ''' <summary>
    ''' Refills the ref, team and site combos from the games of the current championship. Each query
    ''' gets its WHERE clause from GetCmbWhr, so each list only offers values that still have games
    ''' under the other two selections.
    ''' </summary>
    Public Sub LoadSelectorsGames()

        Dim strFrom As String
        Dim strWhr As String

        ' Held at 0 while the combos are refilled, because LoadCombo can change selections and
        ' fire SelectedIndexChanged. ExportCal then returns at once instead of starting a nested
        ' reload.
        ILoadedGames = 0
        NumCombos = 3
        ReDim ActualFldNames(NumCombos)
        ReDim ddlSelectDropDowns(NumCombos)
        ddlSelectDropDowns(1) = ddlGamesRef
        ddlSelectDropDowns(2) = ddlGamesTeam
        ddlSelectDropDowns(3) = ddlGamesSite
        ActualFldNames(1) = "Lastname + ', ' + Firstname"
        ' The team entry combines the home team (S1/T1) and the visitor team (S2/T2) name
        ' expressions with "|", so AddCmbSetupConstraint builds an OR over both sides.
        ActualFldNames(2) = Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & "|" & Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed)
        ActualFldNames(3) = "GameSite"
        ' Each left join is nested in its own parentheses. The ref join goes through RS_RefGame,
        ' so a game yields one row per assigned ref; DISTINCT in the queries below removes the
        ' repeats.
        strFrom = " From (((((((RS_Games G " _
        & " left join RS_Teams T1 on G.Home_ID=T1.Team_ID )" _
        & " left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID)" _
        & " left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID )" _
        & " left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID)" _
        & " left join RS_RefGame A on A.Game_ID=G.Game_ID)" _
        & " left join RS_Refs R on A.Ref_ID=R.Ref_ID)" _
        & " left join RS_Sites Si on Si.Site_ID=G.Site_ID) "

        ' These base conditions end in " and ", which GetCmbWhr relies on when it trims the
        ' clause.
        strWhr = " G.Chp_ID=" & Chp_ID.ToString & " and "
        If Not (chkIncludePastGames.Checked) Then strWhr += " G.GameDate >= " & Dbo.SqlDate(Now.Date) & " and "

        'Load the Fullname combo box with all distinct Ref Fullnames
        Sql = "Select Distinct (Lastname+', '+Firstname) as FullName, R.Ref_Id as Ref_Id" & strFrom & GetCmbWhr(ddlGamesRef, ActualFldNames(1), strWhr)
        LoadCombo(ddlGamesRef, Sql, "Fullname", 1)
        ' Load the Names profile combo box with the appropriate Team Full Names:
        Sql = "Select Distinct " & Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & " as TeamFullName, " & "T1.Team_Id as Team_Id " _
        & strFrom & GetCmbWhr(ddlGamesTeam, ActualFldNames(2), strWhr) _
        & " Union Select Distinct " & Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed) & " as TeamFullName, " & "T2.Team_Id as Team_Id " _
        & strFrom & GetCmbWhr(ddlGamesTeam, ActualFldNames(2), strWhr)

        LoadCombo(ddlGamesTeam, Sql, "TeamFullname", 1)

        ' Load the GameSites combo box with all distinct GameSites
        Sql = "Select Distinct GameSite " & strFrom & GetCmbWhr(ddlGamesSite, ActualFldNames(3), strWhr)
        LoadCombo(ddlGamesSite, Sql, "GameSite", 1)
        ILoadedGames = 1

    End Sub
    'This displays the games table.  It uses the the Dbno to select all games that match the constraints
    Public Sub LoadTableGames()
        Dim strSQL As String = ""
        Dim strFrom As String
        Dim strFldList As String
        Dim strOrderBy As String
        Dim strWhr As String
        Dim strSortKey As String = ""
        Dim strSqlText As String

        Try

            strFldList = "Select " _
&   "G.Game_ID," & Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & " as HomeTeam," _
&   Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed) & " as Visitors," _
&   Dbo.SqlFormatDate("G.GameDate", 2) & " as Game_Date," _
&   Dbo.SqlFormatDate("G.GameDate", 3) & " as Game_Time," _
&   "NumberRefs,Status,GameSite,Score,Winner," _
&   Dbo.SqlCurrency("HRFee", DBPrefs.bPayAsCurrency) & " as HRFee," _
&   Dbo.SqlCurrency("RefFee", DBPrefs.bPayAsCurrency) & " as RefFee"

            ' Each slot i shows 'None' when its RS_RefGame row has Ref_ID 0. Otherwise it shows
            ' the ref's name as "Last, First".
            For i = 1 To DBPrefs.DefMaxRefs
                strFldList += "," & Dbo.Sqliif("RG" & i & ".Ref_ID=0", "'None'", "(R" & i & ".Lastname  + ', ' + R" & i & ".Firstname)") & " as Ref" & i
            Next
            If bAddChapterCode Then strFldList += ",'" & Chapter_Code & "' as Chapter_Code "

            ' strOrderBy only holds the " from " keyword that joins the field list to the FROM
            ' clause. The real ORDER BY is built later in strSortKey.
            strOrderBy = " from "
            strFrom = "(((((RS_Games G " _
            & "left join RS_Teams T1 on G.Home_ID=T1.Team_ID) " _
            & "left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID) " _
            & "left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID) " _
            & "left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID) " _
            & "left join RS_Sites Si on G.Site_ID=Si.Site_ID) "
            ' For every ref slot, another pair of aliased joins wraps the existing FROM text, RGi
            ' on RS_RefGame and Ri on RS_Refs. With DefMaxRefs = 2 this adds RG1/R1 and RG2/R2
            ' around the five base joins.
            For i = 1 To DBPrefs.DefMaxRefs
                strFrom = "(" & strFrom _
                & " left join RS_RefGame RG" & i & " on G.Game_ID=RG" & i & ".Game_ID)"
                strFrom = "(" & strFrom _
                & " left join RS_Refs R" & i & " on RG" & i & ".Ref_ID=R" & i & ".Ref_ID)"
            Next
            strWhr = "Where (G.Game_ID <> 0) and "

            ' When the three selectors hold these texts, the grid is emptied with a prompt and no
            ' query runs.
            If ddlGamesRef.Text = "ALL" And ddlGamesTeam.Text = "ALL" And ddlGamesSite.Text = "All" Then
                lblGamesGridTitle.Text = "Select a Ref, Team, or a Site"
                If TblGames Is Nothing Then TblGames = New DataTable
                TblGames.Rows.Clear()
                Exit Sub
            Else
                'Only present games where there is a component position
                For i = 1 To DBPrefs.DefMaxRefs
                    ' Every RGi alias joins all of a game's assignments. Keeping only rows where
                    ' slot i holds position i, or has no assignment, leaves one row per game
                    ' instead of one row per combination of refs. With 2 slots: "(RG1.Pos=1 or
                    ' RG1.Pos Is Null)  and (RG2.Pos=2 or RG2.Pos Is Null)".
                    strWhr += "(RG" & i & ".Pos=" & i & " or RG" & i & ".Pos Is Null) "
                    If i < DBPrefs.DefMaxRefs Then strWhr += " and "
                Next
            End If

            ' Any selected Ref creates a constraint
            If ddlGamesRef.Text <> "ALL" Then
                ' Looks up the ref by the combo text, placing the result in the form's R field.
                XRefs.FindItemWithText(ddlGamesRef.Text, R)
                If R.ID = 0 Then
                    ' A ref that cannot be resolved gets the condition Ref_ID = -1, so no
                    ' assignment matches and the games list comes back empty.
                    strWhr += " and RG1.Ref_ID= -1 "
                Else
                    strWhr += " and ("
                    ' The ref may sit in any slot, so the condition ORs Ref_ID over every RGi
                    ' alias.
                    For i = 1 To DBPrefs.DefMaxRefs
                        strWhr += "RG" & i & ".Ref_ID=" & R.ItemID & " "
                        If i < DBPrefs.DefMaxRefs Then strWhr += " or "
                    Next
                    strWhr += ")"
                    strSqlText = R.Text
                    strFldList += ",'" & GSubs.FixSQLConst(strSqlText) & "' as Ref "
                End If
            End If
            ' Any selected Team creates a constraint
            If ddlGamesTeam.Text <> "ALL" Then
                strSqlText = ddlGamesTeam.Text
                strSqlText = GSubs.FixSQLConst(strSqlText)
                ' Applies the same text to the home-name and visitor-name expressions, so a game
                ' matches when the team plays on either side.
                strWhr += " and (" & Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & "='" & strSqlText & "' or " _
& Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed) & "='" & strSqlText & "') "
            End If
            ' Any selected GameSite creates a constraint
            If ddlGamesSite.Text <> "ALL" Then
                strSqlText = ddlGamesSite.Text
                strWhr += " and GameSite='" & GSubs.FixSQLConst(strSqlText) & "' "
            End If
            'If Not checking show past games, add a constraint to only show games from now on
            If Not (chkIncludePastGames.Checked) Then strWhr += " and G.GameDate >= " & Dbo.SqlDate(Now.Date)

            ' Add Chp_ID constraint so only show games found by Constraint Criteria
            strWhr += " and G.Chp_ID=" & Chp_ID.ToString

            ' Assume the Order By is the same as for the Games Grid:
            strSortKey = strSortKeyGames
            If strSortKey.Length = 0 Then strSortKey = "GameDate"
            ' The query uses the G alias for RS_Games, so a saved sort key with the full table
            ' prefix is rewritten to match.
            strSortKey = strSortKey.Replace("RS_Games.", "G.")
            strSortKey = " Order by " & strSortKey & strSortDirGames

            ' Now Assemble the sql statement
            strSQL = strFldList & strOrderBy & strFrom & strWhr & strSortKey

            TblGames = Dbo.GetTab(strSQL, "GameL1")
            ' The title shows the matching games against the total count. One is subtracted from
            ' XGames.oItems.Count.
            lblGamesGridTitle.Text = ("Games  ( " & TblGames.Rows.Count.ToString & " / " & (XGames.oItems.Count - 1).ToString & " )")

        Catch exp As Exception

            MessageBox.Show("Calendar LoadTableGames Problem: " & exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Selects one ref (IType 1), team (2) or site (3) by text, then exports once. Other IType
    ''' values change nothing but still export. bDoExport is turned off while the text is set so the
    ''' change event does not export on its own.
    ''' </summary>
    Public Sub ExportCalIndiv(IType As Integer, strText As String)
        bDoExport = False
        Select Case IType
            Case 1
                ddlGamesRef.Text = strText
            Case 2
                ddlGamesTeam.Text = strText
            Case 3
                ddlGamesSite.Text = strText
        End Select
        bDoExport = True
        ExportCal()
    End Sub
    ''' <summary>
    ''' Reloads the selector lists so they reflect the new choice, then redraws. It does nothing
    ''' until the first LoadSelectorsGames has finished.
    ''' </summary>
    Public Sub ExportCal()
        If Not (ILoadedGames = 0) Then
            LoadSelectorsGames()
            Cal.ShowCalHtml()
        End If

    End Sub
    ''' <summary>
    ''' Handles all three selector combos.
    ''' </summary>
    Private Sub ddlAsssRef_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlGamesSite.SelectedIndexChanged, ddlGamesTeam.SelectedIndexChanged, ddlGamesRef.SelectedIndexChanged
        If Not (bDoExport) Then Exit Sub
        ExportCal()
    End Sub


    Private Sub tsbHelp_Click(sender As Object, e As EventArgs) Handles tsbHelp.Click
        ' Each help entry first points HP at HelpFile, then opens it at the matching page:
        ' contents, index or search.
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub
    Private Sub tsmiHelpContents_Click(sender As Object, e As EventArgs) Handles tsmiHelpContents.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub

    Private Sub tsmiHelpIndex_Click(sender As Object, e As EventArgs) Handles tsmiHelpIndex.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.Index)
    End Sub

    Private Sub SearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.Find, "")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim f As New formAbout
        f.ShowDialog()
    End Sub

    Private Sub RefSchedulerWebPageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefSchedulerWebPageToolStripMenuItem.Click
        ' Opens the web page in the default handler through clsGlobals.StartProcess, as the two
        ' handlers below also do.
        Dim strWebSite As String = "https://www.selrorex.com/Ref_Scheduler.aspx"
        clsGlobals.StartProcess(strWebSite)
    End Sub

    Private Sub RefSchedulerOnlineViewerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefSchedulerOnlineViewerToolStripMenuItem.Click
        Dim strWebSite As String = "https://www.selrorex.com/Ref_Schedule_Viewer.aspx"
        clsGlobals.StartProcess(strWebSite)
    End Sub

    Private Sub ContactBraveLioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContactBraveLioToolStripMenuItem.Click
        Dim strWebSite As String = "https://www.selrorex.com/Contact.aspx"
        clsGlobals.StartProcess(strWebSite)
    End Sub

    Private Sub tsmiPrint_Click(sender As Object, e As EventArgs) Handles tsmiPrint.Click
        Dim strCalFile As String = ""
        Dim bPrintAll As Boolean = False
        ' The question is asked only when the schedule spans more than one month. Otherwise only
        ' the current month prints.
        If Cal.NMonths > 1 Then bPrintAll = (MessageBox.Show("Print All Months of the Schedule (instead of just current)?", "Print All Months", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
        If bPrintAll Then
            PrintAllMonths()
        Else
            ' The month is written to a file first only when calendars are HTML and schedules are
            ' always written. Otherwise the current calendar file, Cal.strCalFile, is printed.
            If Pref.bCalFilesAsHtml And Pref.bAlwaysWriteSchedules Then AutoSaveCalFile(strCalFile, R, T, True, Pref.bCalFilesAsHtml)
            ' AutoSaveCalFile leaves strCalFile empty when no name could be built or the write
            ' failed, so the file already shown is printed instead.
            If strCalFile.Length = 0 Then strCalFile = Cal.strCalFile
            PrintCal(strCalFile, True)
        End If
    End Sub
    ''' <summary>
    ''' Prints each month in order, redrawing it first. Only the first month shows the page setup
    ''' dialog. Returns False at the first month that fails or whose setup is cancelled, and the
    ''' later months are not printed.
    ''' </summary>
    Public Function PrintAllMonths() As Boolean
        For m = Cal.IFirstMonth To Cal.ILastMonth
            Cal.IMonth = m
            Cal.ShowCalHtml()
            If Not (PrintCal(Cal.strCalFile, m = Cal.IFirstMonth)) Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' HTML calendars are printed from the file through PrintFile. Image calendars are printed from
    ''' Cal.myBitmap in memory, so strCalFile is not used on that path.
    ''' </summary>
    Public Function PrintCal(strCalFile As String, bShowSetupMenu As Boolean) As Boolean
        If Pref.bCalFilesAsHtml Then
            Return PrintFile(strCalFile)
        Else
            Return PrintImage(bShowSetupMenu)
        End If
    End Function


    ''' <summary>
    ''' Prints Cal.myBitmap on one page. Page and printer settings chosen earlier in the session are
    ''' reused. When bShowSetupMenu is True, the user confirms through the setup dialog, and
    ''' cancelling returns False without printing.
    ''' </summary>
    Public Function PrintImage(bShowSetupMenu As Boolean) As Boolean

        Cursor.Current = Cursors.WaitCursor
        Dim PrintDocument1 As New System.Drawing.Printing.PrintDocument
        ' PrintFormImage draws the page when Print runs.
        AddHandler PrintDocument1.PrintPage, AddressOf PrintFormImage

        ' Reset Printer Settings if any have been created before in this session.
        If Not (PSDPrinterSettings Is Nothing) Then
            PrintDocument1.PrinterSettings = PSDPrinterSettings
            PSD.PrinterSettings = PSDPrinterSettings
        End If
        If Not (PSDPageSettings Is Nothing) Then
            PrintDocument1.DefaultPageSettings = PSDPageSettings
            PSD.PageSettings = PSDPageSettings
        End If
        PSD.Document = PrintDocument1
        If bShowSetupMenu Then
            If PSD.ShowDialog() = DialogResult.OK Then
                PrintDocument1.Print()
            Else
                Cursor.Current = Cursors.Default
                Return False
            End If
        Else
            PrintDocument1.Print()
        End If
        Cursor.Current = Cursors.Default
        Return True

    End Function
    Private Sub PrintWithReDraw(sender As Object, ev As Drawing.Printing.PrintPageEventArgs)
        'Assign PlotObject to the Printer Margins
        Try
            Cal.PlotObj = ev.Graphics
            Cal.bPrint = True
            Cal.PrintBox.ITop = ev.MarginBounds.Top
            Cal.PrintBox.ILeft = ev.MarginBounds.Left
            Cal.PrintBox.IWid = ev.MarginBounds.Width
            Cal.PrintBox.IHeight = ev.MarginBounds.Height
            Cal.bFormChanged = True
            Cal.DrawCalendar()
            Cal.bPrint = False
            Cal.bFormChanged = True
            Cal.DrawCalendar()
        Catch ex As Exception
            MessageBox.Show("Print with ReDraw encountered a problem:" & vbCrLf & vbCrLf & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Draws the calendar bitmap stretched to the page's margin rectangle, so the printed aspect
    ''' ratio follows the margins, not the image. Cal.PlotObj points at the printer graphics only
    ''' for this call and is then set back to its earlier value.
    ''' </summary>
    Private Sub PrintFormImage(sender As Object, ev As Drawing.Printing.PrintPageEventArgs)
        'Assign PlotObject to the Printer Margins
        Try
            Dim TempPlotObj As Graphics
            TempPlotObj = Cal.PlotObj
            Cal.PlotObj = ev.Graphics
            Cal.PlotObj.DrawImage(Cal.myBitmap, ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)
            Cal.PlotObj = TempPlotObj
        Catch ex As Exception
            MessageBox.Show("Print From Image encountered a problem:" & vbCrLf & vbCrLf & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user choose page and printer settings without printing. Settings are kept only when
    ''' the dialog returns OK, and PrintImage applies them later.
    ''' </summary>
    Private Sub tsmiPrinterSetup_Click(sender As Object, e As EventArgs) Handles tsmiPrinterSetup.Click
        Try
            Dim PrintDocument1 As New System.Drawing.Printing.PrintDocument
            PSD.Document = PrintDocument1
            PSD.PageSettings = PSDPageSettings
            PSD.PrinterSettings = PSDPrinterSettings
            If PSD.ShowDialog() = DialogResult.OK Then
                PSDPageSettings = PSD.PageSettings
                PSDPrinterSettings = PSD.PrinterSettings
            End If
        Catch ex As Exception
            MessageBox.Show("Printer Setup encountered a problem:" & vbCrLf & vbCrLf & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Passes OK as the only button, so the summary message cannot set blnEECancel here.
    ''' </summary>
    Private Sub tsmiExport_Click(sender As Object, e As EventArgs) Handles tsmiExport.Click
        ExportAllMonths(True, True, MessageBoxButtons.OK)
    End Sub
    ''' <summary>
    ''' Redraws every month in the range, counting them, then shows a summary of games and months
    ''' written for the current selection. bInform controls that message. When the caller's buttons
    ''' include Cancel and the user picks it, blnEECancel is set so the enclosing batch stops.
    ''' </summary>
    Public Sub ExportAllMonths(bAutoReplace As Boolean, bInform As Boolean, mbbButtons As System.Windows.Forms.MessageBoxButtons)
        Dim iNum As Integer = 0
        Dim strOf As String = ""

        For m = Cal.IFirstMonth To Cal.ILastMonth
            Cal.IMonth = m
            Cal.ShowCalHtml()
            iNum += 1
            ' Checked after each month, so a cancel raised elsewhere ends the loop after the month
            ' in progress.
            If blnEECancel Then Exit Sub
        Next
        If iNum <= 0 Then Exit Sub
        ' Joins the texts of the selectors that have a real choice. With only a team and a site
        ' chosen, the leading space is removed by the Trim below.
        If ddlGamesRef.SelectedIndex > 0 Then strOf = ddlGamesRef.Text
        If ddlGamesTeam.SelectedIndex > 0 Then strOf = strOf + " " + ddlGamesTeam.Text
        If ddlGamesSite.SelectedIndex > 0 Then strOf = strOf + " " + ddlGamesSite.Text
        strOf = strOf.Trim
        If bInform Then
            If MessageBox.Show(Cal.CalGames.Count.ToString + " " +
                                           SingPlrl("Game", Cal.CalGames.Count) + " over " +
                                           iNum.ToString + " " + SingPlrl("Month File", iNum) +
                                           " were written to Calendar Files for: " & vbCrLf +
                                           strOf, Cal.CalGames.Count.ToString + " Games, " +
                                           iNum.ToString + " " + SingPlrl("Month", iNum) + " were written.",
                                           mbbButtons, MessageBoxIcon.Information) = DialogResult.Cancel Then
                blnEECancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the current month's calendar to a file named by GetCalFileName, prompting for the
    ''' name when bAsk is True. Returns True once written. Returns False when no name results, when
    ''' the user declines to replace a file, or on any exception.
    ''' </summary>
    Public Function ExportCal(bAsk As Boolean, bAutoReplace As Boolean, bInform As Boolean) As Boolean

        Try


            Dim filename As String = ""
            Dim bWasDisplayed As Boolean = False

            filename = GetCalFileName("Save the Calendar File As...", bAsk, bInform, R, T, Si, Pref.bCalFilesAsHtml)
            ' If the target file is the one the browser is showing, the browser is pointed away
            ' and pending events are processed so the file can be replaced. It is shown again
            ' after the write.
            If Cal.strCalFile = filename Then
                WebBrowser.Navigate("")
                Application.DoEvents()
                bWasDisplayed = True
            End If
            Cal.strCalFile = filename

            If Cal.strCalFile.Length > 0 Then

                ' An existing file is deleted without asking when bAutoReplace is True. Otherwise
                ' the user is asked only when no name prompt was shown, and saying no cancels the
                ' export. When bAsk is True the existing file is not deleted here.
                If System.IO.File.Exists(Cal.strCalFile) Then
                    If bAutoReplace Then
                        System.IO.File.Delete(Cal.strCalFile)
                    Else
                        If Not bAsk Then
                            If AskYesNoCancel("Replace " & Cal.strCalFile & "?", "Replace Existing File", True) Then
                                System.IO.File.Delete(Cal.strCalFile)
                            Else
                                Return False
                            End If
                        End If
                    End If
                End If
                If Pref.bCalFilesAsHtml Then
                    Cal.WriteCalendarHtml(Cal.strCalFile)
                    If bWasDisplayed Then WebBrowser.Navigate(Cal.strCalFile)
                Else
                    ' When calendars are not HTML, the drawn bitmap is saved as a JPEG under the
                    ' chosen name.
                    Cal.myBitmap.Save(Cal.strCalFile, System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
                Return True
            End If
            Return False
        Catch exp As Exception
            MessageBox.Show("Problem writing Calendar File: " & exp.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the current month to the automatic file name without any prompt and returns that name
    ''' through strCalFile. It also stores the name in Cal.strCalFile. bCalFilesAsHtml picks HTML or
    ''' JPEG here instead of the preference, which lets tsbView force HTML. Returns False when no
    ''' name can be built or the write throws.
    ''' </summary>
    Public Function AutoSaveCalFile(ByRef strCalFile As String, ByRef R As clsRef, ByRef T As clsTeam, ByRef bDeletePreExisting As Boolean, bCalFilesAsHtml As Boolean) As Boolean
        Dim strExt As String = ".jpg"
        If bCalFilesAsHtml Then strExt = ".html"
        Try

            strCalFile = GetCalFileName("", False, False, R, T, Si, bCalFilesAsHtml)
            If strCalFile.Length > 0 Then
                Cal.strCalFile = strCalFile
                If bDeletePreExisting Then
                    If System.IO.File.Exists(strCalFile) Then System.IO.File.Delete(strCalFile)
                End If
                If bCalFilesAsHtml Then
                    Cal.WriteCalendarHtml(Cal.strCalFile)
                Else
                    Cal.myBitmap.Save(Cal.strCalFile, System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
                Return True
            End If
        Catch exp As Exception
            MessageBox.Show("Problem writing " & strExt & " file: " & exp.Message)
        End Try

        Return False
    End Function
    ''' <summary>
    ''' Builds the calendar file name from the first selector, in the order ref, team, site, whose
    ''' text is not ALL (any case). It looks that item up into R, T or Si and records the kind in
    ''' ICalFiletype. The name is the export folder, the item's name, "_Sched_Cal_" and the month
    ''' name. Cal.strMonths is indexed from zero, hence IMonth - 1.
    ''' </summary>
    Public Function GetCalFileName(PromptText As String, bAsk As Boolean, bInform As Boolean, ByRef R As clsRef, ByRef T As clsTeam, ByRef Si As clsSite, bCalFilesAsHtml As Boolean) As String
        Dim filename As String = ""
        Dim iFilter As Integer = 1
        Dim strExt As String = ".jpg"
        If bCalFilesAsHtml Then strExt = ".html"

        If ddlGamesRef.Text.ToUpper <> "ALL" Then
            ICalFiletype = 1
            XRefs.FindItemWithText(ddlGamesRef.Text, R)
            filename = Pref.RefExDir + "\" + R.Firstname + "_" + R.Lastname + "_Sched_Cal_" + Cal.strMonths(Cal.IMonth - 1) & strExt
        ElseIf ddlGamesTeam.Text.ToUpper <> "ALL" Then
            ICalFiletype = 2
            XTeams.FindItemWithText(ddlGamesTeam.Text, T)
            filename = Pref.TeamExDir + "\" + T.Text + "_Sched_Cal_" + Cal.strMonths(Cal.IMonth - 1) & strExt
        ElseIf ddlGamesSite.Text.ToUpper <> "ALL" Then
            ICalFiletype = 3
            ' When no site matches the text, an empty name is returned but ICalFiletype is already
            ' 3. EmailCal uses that to skip its own error message.
            If Not (XSites.FindItemWithGameSiteText(ddlGamesSite.Text, Si)) Then Return ""
            filename = Pref.SiteExDir + "\" + Si.Text + "_Sched_Cal_" + Cal.strMonths(Cal.IMonth - 1) & strExt
        Else
            If bInform Then MessageBox.Show("No Ref, Team, or Site is Selected.", "No Selections Made.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            filename = ""
            Return filename
        End If
        ' The prompt opens in the ref export folder for every kind, and PutFileName may change
        ' filename through its argument.
        If bAsk Then PutFileName(Pref.RefExDir, filename, PromptText, "(*" & strExt & ")|*" & strExt & "| All Files (*.*)|*.*")
        ' AddExt is applied only to a non-empty name, so a cancelled prompt still comes back as an
        ' empty string.
        If filename.Length > 0 Then AddExt(filename, strExt, iFilter)
        Return filename
    End Function

    ''' <summary>
    ''' Redraws each month and collects every non-empty Cal.strCalFile, then sends them all in one
    ''' email. The recipient kind comes from ICalFiletype as left by the last file name built.
    ''' </summary>
    Public Function EmailAllMonths(bInform As Boolean, bAsk As Boolean, ByRef bEmailCalToPlayer As Boolean) As Boolean
        Dim alImageFiles As New ArrayList
        For m = Cal.IFirstMonth To Cal.ILastMonth
            Cal.IMonth = m
            Cal.ShowCalHtml()
            If Cal.strCalFile.Length > 0 Then alImageFiles.Add(Cal.strCalFile)
        Next

        Return EmailCals(alImageFiles, R, T, S, Si, P, bInform, bAsk, bEmailCalToPlayer)
    End Function
    ''' <summary>
    ''' Emails the current month only. The file name is built without a prompt, which also refreshes
    ''' ICalFiletype and the R, T and Si lookups that EmailCals needs.
    ''' </summary>
    Public Sub EmailCal()
        Dim alImageFiles As New ArrayList
        Cal.strCalFile = GetCalFileName("", False, False, R, T, Si, Pref.bCalFilesAsHtml)
        If Cal.strCalFile.Length > 0 Then
            alImageFiles.Add(Cal.strCalFile)
            EmailCals(alImageFiles, R, T, S, Si, P, True, False, False)
        ElseIf Not (ICalFiletype = 3) Then
            MessageBox.Show("Could not create a Filename with current selections.", "No Calendar Emailed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    ''' <summary>
    ''' Sends through the ref, team or site method chosen by ICalFiletype. Any other value sends
    ''' nothing and returns False.
    ''' </summary>
    Public Function EmailCals(alImageFiles As ArrayList, ByRef R As clsRef, ByRef T As clsTeam, ByRef S As clsSchClub, ByRef Si As clsSite, ByRef P As clsPlayer, bInform As Boolean, bAsk As Boolean, ByRef bEmailCalToPlayer As Boolean) As Boolean
        Dim bRetOK As Boolean = False
        Me.Cursor = Cursors.WaitCursor

        If ICalFiletype = 1 Then bRetOK = EmailRefCal(R, alImageFiles, bInform, bAsk)
        If ICalFiletype = 2 Then bRetOK = EmailTeamCal(T, P, alImageFiles, bInform, bAsk, bEmailCalToPlayer)
        If ICalFiletype = 3 Then bRetOK = EmailSiteCal(S, Si, alImageFiles, bInform, bAsk)
        Me.Cursor = Cursors.Default
        Return bRetOK

    End Function


    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        ' Asks for the file name, does not replace files automatically, and reports a missing
        ' selection.
        ExportCal(True, False, True)
    End Sub

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        PrintCal(Cal.strCalFile, True)
    End Sub
    Private Sub tsbEmail_Click(sender As Object, e As EventArgs) Handles tsbEmail.Click
        EmailCal()
    End Sub

    Private Sub tsmiEmail_Click(sender As Object, e As EventArgs) Handles tsmiEmail.Click
        Dim bEmailAll As Boolean = False
        If Cal.NMonths > 1 Then bEmailAll = (MessageBox.Show("Email All Months of the Schedule (instead of just current)?", "Email All Months", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
        If bEmailAll Then
            EmailAllMonths(True, False, False)
        Else
            EmailCal()
        End If
    End Sub
    ''' <summary>
    ''' Emails the listed calendar files to the ref. Returns True only after a successful send. A
    ''' missing ref (Nothing or ID 0), an empty address, a declined confirmation or a send error all
    ''' return False.
    ''' </summary>
    Public Function EmailRefCal(R As clsRef, alImageFiles As ArrayList, bInform As Boolean, bAsk As Boolean) As Boolean
        Dim SmtpMail As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient()
        Dim strEmlAddr As String = ""
        Dim strImage As String
        Dim Min As MailMessage = Nothing
        Dim Attachment As System.Net.Mail.Attachment = Nothing
        Dim iEmlsSent As Integer = 0
        ' The SMTP client must be set up first. If SetupGmailServer fails, nothing else runs.
        If Not (SetupGmailServer(SmtpMail, Min, False)) Then Return False

        Try
            If R Is Nothing Then Return False
            If R.ID = 0 Then Return False
            If R.Email.Length = 0 Then
                MessageBox.Show(R.Text + " has no Email Address specified so this email will not be sent.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' Create a mail message object
            Min = New MailMessage()
            ' Add a recipient.
            Min.To.Add(R.Email)

            Min.From = New MailAddress(Pref.AssignersEmailAddr)
            Min.Body = "In attached file please find " & DBPrefs.Sport & " Reffing Schedule Calendar for " & R.NameFL
            ' With embedding on, the body becomes an HTML document whose print style starts each
            ' h2 on a new page. EmailTextCalEmbed appends each calendar and the closing tags are
            ' added after the loop.
            If Pref.bEmailCalEmbed Then Min.Body = "<html><head><style>@media print {h2 {page-break-before:always}}</style></head><body><h1>" & DBPrefs.Sport & " Reffing Schedule for " & R.NameFL & "</h1>"
            Min.Subject = DBPrefs.Sport & " Reffing Schedule Calendar for " & R.NameFL
            For Each strImage In alImageFiles
                strEmlAddr = strImage
                ' For a file that no longer exists, the user is asked to locate it. In this ref
                ' version, a cancel or a failed answer abandons the whole email.
                If Not System.IO.File.Exists(strEmlAddr) Then
                    Dim bAskCancel As Boolean = AskFileName(strEmlAddr, "Schedule Calendar for " & R.NameFL, Pref.RefExDir, "Calendar")
                    If blnEECancel Or Not (bAskCancel) Then Return False
                End If
                If Pref.bEmailCalEmbed Then
                    EmailTextCalEmbed(Min, strEmlAddr)
                Else
                    Attachment = New System.Net.Mail.Attachment(strEmlAddr)
                    ' Attach data set to message.
                    Min.Attachments.Add(Attachment)
                End If
            Next
            If (Pref.bEmailCalEmbed) Then Min.Body += "</body></html>"
            Try
                ' bAsk is passed to AskYesNoCancel as its third argument. Send errors are caught
                ' here, so the outer handler only sees failures from building the message.
                If AskYesNoCancel("Mail Schedule Calendar to: " & vbCrLf _
                    + vbCrLf + R.NameFL + vbCrLf _
                    + "Email Address: " + R.Email + "?", "Mail Schedule Calendar", bAsk) Then
                    Me.Cursor = Cursors.WaitCursor
                    SmtpMail.Send(Min)
                    Me.Cursor = Cursors.Default
                    iEmlsSent += 1
                    If bInform = True Then _
                        MessageBox.Show("Mail sent with attached Schedule Calendar to: " & vbCrLf _
                        + vbCrLf + R.NameFL + vbCrLf _
                        + "Email Address: " + R.Email, "Mail Sent.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                End If
            Catch exInt As Exception
                ShowEmailErrorMessage(1, exInt)
            End Try

        Catch exp As Exception
            ' Any exception while building the message is reported with the last file path tried,
            ' shown as the file that was not found.
            MessageBox.Show(strEmlAddr & " was not found.", "Schedule Calendar File not found.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Runs on every return path. Disposing the MailMessage also disposes its attachments,
            ' which releases the calendar files.
            If Min IsNot Nothing Then Min.Dispose()
            SmtpMail.Dispose()
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Emails the team calendars either to the player P, when bEmailCalToPlayer is True, or to the
    ''' team's coach. The title and subject always use the team name from T.
    ''' </summary>
    Public Function EmailTeamCal(T As clsTeam, P As clsPlayer, alImageFiles As ArrayList, bInform As Boolean, bAsk As Boolean, ByRef bEmailCalToPlayer As Boolean) As Boolean

        Dim SmtpMail As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient()
        Dim strEmlAddr As String = ""
        Dim strEmlName As String = ""
        Dim strImage As String = ""
        Dim Min As MailMessage = Nothing
        Dim Attachment As System.Net.Mail.Attachment = Nothing
        Dim iEmlsSent As Integer = 0
        If Not (SetupGmailServer(SmtpMail, Min, False)) Then Return False

        Try
            If bEmailCalToPlayer Then
                If P Is Nothing Then Return False
                If P.ID = 0 Then Return False
                If P.Email.Length = 0 Then
                    MessageBox.Show("Player: " + P.Text + " has no Email Address specified so this email will not be sent.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                ' Create a mail message object
                Min = New MailMessage()
                ' Add a recipient.
                Min.To.Add(P.Email)
                strEmlAddr = P.Email
                strEmlName = P.NameFL
            Else
                If T Is Nothing Then Return False
                If T.ID = 0 Then Return False
                If T.CoachEmail.Length = 0 Then
                    MessageBox.Show(T.Text + " coach has no Email Address specified so this email will not be sent.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                ' Create a mail message object
                Min = New MailMessage()
                ' Add a recipient.
                Min.To.Add(T.CoachEmail)
                strEmlAddr = T.CoachEmail
                strEmlName = T.CoachFirstname + " " + T.CoachLastname
            End If
            Min.From = New MailAddress(Pref.AssignersEmailAddr)
            Min.Body = "In attached file please find " & DBPrefs.Sport & " Team Schedule Calendar for: " & T.Text
            If Pref.bEmailCalEmbed Then Min.Body = "<html><head><style>@media print {h2 {page-break-before:always}}</style></head><body><h1>" & DBPrefs.Sport & " Team Schedule for: " & T.Text & "</h1>"
            Min.Subject = DBPrefs.Sport & " Team Schedule Calendar for: " & T.Text

            For Each strImage In alImageFiles
                ' strEmlAddr holds each file path during the loop, so the outer error message can
                ' name the file. It is set back to the recipient address just after the loop.
                strEmlAddr = strImage
                If Not System.IO.File.Exists(strEmlAddr) Then
                    Dim bAskCancel As Boolean = AskFileName(strEmlAddr, "Schedule Calendar for: " & T.Text, Pref.TeamExDir, "Calendar")
                    ' A global cancel abandons the email. A file the user does not locate is
                    ' skipped and the remaining files are still sent.
                    If blnEECancel Then Return False
                    If Not bAskCancel Then Continue For
                End If
                If Pref.bEmailCalEmbed Then
                    EmailTextCalEmbed(Min, strEmlAddr)
                Else
                    Attachment = New System.Net.Mail.Attachment(strEmlAddr)
                    Min.Attachments.Add(Attachment)
                End If
            Next
            If (Pref.bEmailCalEmbed) Then Min.Body += "</body></html>"
            ' The first recipient on the message is the address shown in the confirmation.
            strEmlAddr = Min.To(0).Address
            Try
                If AskYesNoCancel("Mail Schedule Calendar for: " & T.Text _
                                   & vbCrLf & "to: " & vbCrLf + vbCrLf + strEmlName + vbCrLf _
                                   + "Email Address: " + strEmlAddr + "?", "Mail Schedule Calendar", bAsk) Then
                    Me.Cursor = Cursors.WaitCursor
                    SmtpMail.Send(Min)
                    Me.Cursor = Cursors.Default
                    iEmlsSent += 1
                    If bInform = True Then _
                        MessageBox.Show("Mail sent with attached Schedule Calendar to: " & vbCrLf _
                        + vbCrLf + strEmlName + vbCrLf _
                        + "Email Address: " + strEmlAddr, "Mail Sent.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                End If
            Catch exInt As Exception
                ShowEmailErrorMessage(1, exInt)
            End Try

        Catch exp As Exception
            MessageBox.Show(strEmlAddr & " was not found.", "Schedule Calendar File not found.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            If Min IsNot Nothing Then Min.Dispose()
            SmtpMail.Dispose()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Emails the site calendars to a game site manager and returns True only after a successful
    ''' send.
    ''' </summary>
    Public Function EmailSiteCal(S As clsSchClub, Si As clsSite, alImageFiles As ArrayList, bInform As Boolean, bAsk As Boolean) As Boolean

        Dim SmtpMail As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient()
        Dim strEmlAddr As String = ""
        Dim strImage As String = ""
        Dim Min As MailMessage = Nothing
        Dim Attachment As System.Net.Mail.Attachment = Nothing
        Dim iEmlsSent As Integer = 0
        Dim bRes As Boolean
        Dim strMgrEml As String = ""
        Dim strName As String = ""
        If Not (SetupGmailServer(SmtpMail, Min, False)) Then Return False

        Try
            ' When S is given, its club address is used. Otherwise the general game-site manager
            ' address from DBPrefs is the default, replaced by the site's own club contact when
            ' the site records a club ID above 0.
            If S Is Nothing Then
                strMgrEml = DBPrefs.GenGameSiteMgrEmail
                strName = "General GameSite Manager"
                If Not Si Is Nothing Then
                    If Si.SchClubID > 0 Then
                        Dim LocS As New clsSchClub
                        LocS.GetFromDB(Si.SchClubID)
                        strMgrEml = LocS.Email
                        strName = LocS.Text & " AD (" + LocS.ADFirstName + " " + LocS.ADLastName + ")"
                    End If
                End If
            Else
                strMgrEml = S.Email
                strName = S.Text & " AD (" + S.ADFirstName + " " + S.ADLastName + ")"
            End If
            If strMgrEml.Length = 0 Then
                MessageBox.Show(strName + " has no Email Address specified so this email will not be sent.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' Create a mail message object
            Min = New MailMessage()
            ' Add a recipient.
            Min.To.Add(strMgrEml)

            Min.From = New MailAddress(Pref.AssignersEmailAddr)
            Min.Body = "In attached file please find " & DBPrefs.Sport & " Site Schedule Calendar for: " & Si.Text
            If Pref.bEmailCalEmbed Then Min.Body = "<html><head><style>@media print {h2 {page-break-before:always}}</style></head><body><h1>" & DBPrefs.Sport & " Site Schedule for: " & Si.Text & "</h1>"
            Min.Subject = DBPrefs.Sport & " Site Schedule Calendar for: " & Si.Text

            For Each strImage In alImageFiles
                strEmlAddr = strImage
                ' As in the team version, a missing file the user does not locate is skipped, and
                ' a global cancel abandons the email.
                If Not System.IO.File.Exists(strEmlAddr) Then
                    bRes = AskFileName(strEmlAddr, "Schedule Calendar for: " & Si.Text, Pref.SiteExDir, "Calendar")
                    If blnEECancel Then Return False
                    If Not bRes Then Continue For
                End If
                If Pref.bEmailCalEmbed Then
                    EmailTextCalEmbed(Min, strEmlAddr)
                Else
                    Attachment = New System.Net.Mail.Attachment(strEmlAddr)
                    Min.Attachments.Add(Attachment)
                End If
            Next
            If Pref.bEmailCalEmbed Then Min.Body += "</body></html>"
            Try
                If AskYesNoCancel("Mail Schedule Calendar for: " & Si.Text _
                                   & vbCrLf & "to: " & vbCrLf + vbCrLf + strName + vbCrLf _
                                   + "Email Address: " + strMgrEml + "?", "Mail Schedule Calendar", bAsk) Then
                    Me.Cursor = Cursors.WaitCursor
                    SmtpMail.Send(Min)
                    Me.Cursor = Cursors.Default
                    iEmlsSent += 1
                    If bInform = True Then _
                        MessageBox.Show("Mail sent with attached Schedule Calendar to: " & vbCrLf _
                        + vbCrLf + strName + vbCrLf _
                        + "Email Address: " + strMgrEml, "Mail Sent.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                End If
            Catch exInt As Exception
                ShowEmailErrorMessage(1, exInt)
            End Try

        Catch exp As Exception
            MessageBox.Show(strEmlAddr & " was not found.", "Schedule Calendar File not found.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            If Min IsNot Nothing Then Min.Dispose()
            SmtpMail.Dispose()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Always writes the current month as HTML, whatever the file-type preference, replacing any
    ''' existing file, and then opens it with ViewCal.
    ''' </summary>
    Private Sub tsbView_Click(sender As Object, e As EventArgs) Handles tsbView.Click
        Dim strCalFile As String = ""
        AutoSaveCalFile(strCalFile, R, T, True, True)
        ViewCal(strCalFile)
    End Sub

    ''' <summary>
    ''' The next and previous buttons for all three selectors wrap around. With 5 items, next from
    ''' index 4 goes to 0 and previous from 0 goes to 4. Each change fires SelectedIndexChanged,
    ''' which reloads and redraws.
    ''' </summary>
    Private Sub btnNextRef_Click(sender As Object, e As EventArgs) Handles btnNextRef.Click
        If ddlGamesRef.SelectedIndex < ddlGamesRef.Items.Count - 1 Then
            ddlGamesRef.SelectedIndex += 1
        Else
            ddlGamesRef.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnPrevRef_Click(sender As Object, e As EventArgs) Handles btnPrevRef.Click
        If ddlGamesRef.SelectedIndex > 0 Then
            ddlGamesRef.SelectedIndex -= 1
        Else
            ddlGamesRef.SelectedIndex = ddlGamesRef.Items.Count - 1
        End If
    End Sub

    Private Sub btnPrevTeam_Click(sender As Object, e As EventArgs) Handles btnPrevTeam.Click
        If ddlGamesTeam.SelectedIndex > 0 Then
            ddlGamesTeam.SelectedIndex -= 1
        Else
            ddlGamesTeam.SelectedIndex = ddlGamesTeam.Items.Count - 1
        End If

    End Sub

    Private Sub btnNextTeam_Click(sender As Object, e As EventArgs) Handles btnNextTeam.Click
        If ddlGamesTeam.SelectedIndex < ddlGamesTeam.Items.Count - 1 Then
            ddlGamesTeam.SelectedIndex += 1
        Else
            ddlGamesTeam.SelectedIndex = 0
        End If

    End Sub

    Private Sub btnPrevMonth_Click(sender As Object, e As EventArgs) Handles btnPrevMonth.Click
        If Cal.IMonth > Cal.IFirstMonth Then Cal.IMonth -= 1
        Cal.bFormChanged = True
        Cal.ShowCalHtml()
    End Sub

    Private Sub btnPrevSite_Click(sender As Object, e As EventArgs) Handles btnPrevSite.Click
        If ddlGamesSite.SelectedIndex > 0 Then
            ddlGamesSite.SelectedIndex -= 1
        Else
            ddlGamesSite.SelectedIndex = ddlGamesSite.Items.Count - 1
        End If
    End Sub

    Private Sub btnNextMonth_Click(sender As Object, e As EventArgs) Handles btnNextMonth.Click
        If Cal.IMonth < Cal.ILastMonth Then Cal.IMonth += 1
        Cal.bFormChanged = True
        Cal.ShowCalHtml()
    End Sub

    Private Sub btnNextSite_Click(sender As Object, e As EventArgs) Handles btnNextSite.Click
        If ddlGamesSite.SelectedIndex < ddlGamesSite.Items.Count - 1 Then
            ddlGamesSite.SelectedIndex += 1
        Else
            ddlGamesSite.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' List positions start at the first month of the range. With Cal.IFirstMonth = 9, picking
    ''' index 2 sets month 11. Changes are ignored until the selector lists are loaded.
    ''' </summary>
    Private Sub ddlGamesMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlGamesMonth.SelectedIndexChanged
        If Not (ILoadedGames = 0) Then
            Cal.IMonth = (ddlGamesMonth.SelectedIndex + Cal.IFirstMonth)
            Cal.bFormChanged = True
            Cal.ShowCalHtml()
        End If
    End Sub

    ''' <summary>
    ''' Each index change fires the selector handler, so the lists reload up to three times.
    ''' Unchecking the past-games box reloads again only if it was checked.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        If ddlGamesRef.Items.Count > 0 Then ddlGamesRef.SelectedIndex = 0
        If ddlGamesTeam.Items.Count > 0 Then ddlGamesTeam.SelectedIndex = 0
        If ddlGamesSite.Items.Count > 0 Then ddlGamesSite.SelectedIndex = 0
        chkIncludePastGames.Checked = False
    End Sub
    ''' <summary>
    ''' Changing the date filter can change which games exist. Cal.IMonth is set to 0 before the
    ''' lists reload and the calendar redraws, so a month index chosen under the old filter is not
    ''' kept.
    ''' </summary>
    Private Sub chkIncludePastGames_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncludePastGames.CheckedChanged
        If Not (ILoadedGames = 0) Then
            Cal.IMonth = 0
            LoadSelectorsGames()
            Cal.ShowCalHtml()
        End If
    End Sub

End Class
