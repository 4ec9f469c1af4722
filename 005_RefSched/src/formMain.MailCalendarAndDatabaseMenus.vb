' Wires the main window's mail, calendar, import/export, database, view and help menus and toolbar
' buttons to the work they start, most of it done by the list window frmAll2 or by the shared
' collections XRefs, XTeams, XSites, XSchClubs, XGames and XAsss. Imports go through an open-file
' dialog that leaves the chosen path in the shared ImportFileName, then call the collection's
' Import, raise the matching changed flags and reload the list window's tables. Calendar export,
' print and email handlers set the shared ICalType before calling frmAll2, and every email handler
' first requires IsGmailSet to pass. Opening a database holds the current one, closes it, sets the
' kind and name on Dbo and then calls OpenDatabase.
Imports RefSched.clsGlobals

Partial Public Class formMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the HTML block for one game in an email: short text, date and time in the current
    ''' culture's short formats, site name and a bold map link for the site address. The ref's own
    ''' address is handed to MapsUrl only when there is one ref at most (NRefs of 0 or 1), R is set,
    ''' R.ID is not 0 and R.StreetAddr is not blank. For example, NRefs = 2 or a ref whose street
    ''' address is "  " gives a link made from the game site address alone.
    ''' </summary>
    Function EmailGameDesc(ByVal G As clsGame, ByVal NRefs As Integer, ByRef R As clsRef) As String
        Dim SiteAddr As String
        Dim bHasAddress As Boolean = True
        ' Several refs share one message, so no single home address can be used for the link.
        If NRefs > 1 Then bHasAddress = False
        If R Is Nothing Then
            bHasAddress = False
        ElseIf R.ID = 0 Or R.StreetAddr.Trim.Length = 0 Then
            bHasAddress = False
        End If

        If bHasAddress Then
            ' Both the link and its visible text are HTML-encoded, so quotes and ampersands stay
            ' inside the single-quoted href and the text shows as typed.
            SiteAddr = "<b><a href='" & System.Net.WebUtility.HtmlEncode(MapsUrl(G.GameSiteAddress, R.Address)) & "' target='_Blank'>" & System.Net.WebUtility.HtmlEncode(G.GameSiteAddress) & "</a></b><br /><br />"
        Else
            SiteAddr = "<b><a href='" & System.Net.WebUtility.HtmlEncode(MapsUrl(G.GameSiteAddress)) & "' target='_Blank'>" & System.Net.WebUtility.HtmlEncode(G.GameSiteAddress) & "</a></b><br /><br />"
        End If
        ' The returned fragment ends with the link and two line breaks, so a caller can append
        ' further game blocks or text straight after it.
        Return G.ShortText & "<br />Game Date: " & G.GameDate.ToShortDateString & "<br />Game Time: " & G.GameDate.ToShortTimeString & "<br />Game Site: " & G.GameSite & "<br />Game Site Address: " & SiteAddr
    End Function

    ''' <summary>
    ''' Sends one HTML message about a game to every ref in RefsToMail who has an email address, all
    ''' in the same To list, then reports who was mailed. Returns True only after SmtpMail.Send
    ''' succeeds. It returns False when SetupGmailServer returns False, when no ref has an address,
    ''' when Send throws (with ShowEmailErrorMessage) or when any other step throws (with a general
    ''' message box).
    ''' </summary>
    Function EmailRefGame(ByRef RefsToMail As Collection, ByVal Gin As clsGame, ByVal IEmailType As Integer) As Boolean
        Dim SmtpMail As New System.Net.Mail.SmtpClient
        Dim iref As Integer = 0
        Dim RefMailed As String = ""
        ' Stays Nothing unless SetupGmailServer assigns it, which is why the Finally block checks
        ' it before disposing it.
        Dim ERMsg As System.Net.Mail.MailMessage = Nothing

        Try

            ' The game goes into the shared G before the message is built; the EmailSubject and
            ' EmailBody calls below get no game argument.
            G = Gin


            ' Things seem to work with the gmail server set as follows. I am unsure how to do it for the server non-SSL
            If SetupGmailServer(SmtpMail, ERMsg, False) Then
                Cursor = Cursors.WaitCursor

                ' R is not declared in this method, so the loop variable is the R in outer scope,
                ' and it is left holding the last ref of the collection.
                For Each R In RefsToMail
                    ' Refs with an empty address are skipped without a warning; they do not appear
                    ' in the "Mail sent to" list either.
                    If R.Email.Length > 0 Then
                        ERMsg.To.Add(R.Email)
                        iref = iref + 1
                        ' The test is on the size of the whole collection, not on how many refs
                        ' have addresses. For example, with three refs where one has no address,
                        ' two lines of "name (address)" are shown; with a single ref, its name and
                        ' address go on two lines.
                        If RefsToMail.Count = 1 Then
                            RefMailed = R.Text & vbNewLine & "Email Address: " & R.Email
                        Else
                            RefMailed = RefMailed & R.Text & " (" & R.Email & ")" & vbNewLine
                        End If
                    End If
                Next

                ' With no addressee nothing is sent and no message is shown; control falls through
                ' to the Finally block and the final Return False.
                If iref > 0 Then
                    ERMsg.Subject = EmailSubject(IEmailType)
                    ' The body is built from the whole RefsToMail collection, including refs that
                    ' had no address.
                    ERMsg.Body = EmailBody(RefsToMail, IEmailType)
                    ERMsg.IsBodyHtml = True
                    Try
                        Cursor = Cursors.WaitCursor
                        SmtpMail.Send(ERMsg)
                        Cursor = Cursors.Default
                        ' Return True inside the Try still runs the outer Finally, so the message
                        ' and client are disposed on success as well.
                        MessageBox.Show("Mail sent to: " & vbCrLf & vbCrLf & RefMailed, "Mail Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return True

                    Catch Ex1 As Exception
                        Cursor = Cursors.Default
                        ' A send failure is reported here and does not reach the outer Catch, so
                        ' only one error box is shown.
                        ShowEmailErrorMessage(1, Ex1)
                        Return False
                    End Try

                End If
            End If

        Catch Ex As Exception
            ' Catches failures in the server setup, in adding an address to the To list or in
            ' building the subject and body.
            MessageBox.Show("Email problem", "Problem sending email message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' The cursor is reset here on every path, including the early returns from inside the
            ' Try.
            Cursor = Cursors.Default
            If ERMsg IsNot Nothing Then ERMsg.Dispose()
            SmtpMail.Dispose()
        End Try

        Return False

    End Function

    ''' <summary>
    ''' The toolbar button and the menu item open the same calendar.
    ''' </summary>
    Private Sub tsbCalendar_Click(sender As Object, e As EventArgs) Handles tsbCalendar.Click
        ShowCalendar()
    End Sub

    Private Sub tsmiCaledar_Click(sender As Object, e As EventArgs) Handles tsmiCaledar.Click
        ShowCalendar()
    End Sub

    ''' <summary>
    ''' Shows the calendar window filtered to match what is selected in the list window. It reads a
    ''' ref, team or site name from the active tab, resets the calendar's three drop-downs to their
    ''' first item, selects any name found in them and then renders the HTML calendar. bShowCal is
    ''' held False while the calendar is drawn and its drop-downs are set, and turned True only just
    ''' before ShowCalHtml.
    ''' </summary>
    Sub ShowCalendar()
        Dim RefID As Integer
        Dim RefName As String = ""
        Dim TeamName As String = ""
        Dim SiteName As String = ""

        Cal.bShowCal = False

        Cal.DrawCalendar()

        ' The filter comes from whichever tab is active in frmAll2, matched on the tab caption
        ' text without the "  (count)" the list loads add to it.
        Select Case frmAll2.TC.SelectedTab.Text.Split("("c)(0).Trim

            ' A ref drop-down set to something other than "ALL" gives the name directly. With
            ' "ALL", the ref on the selected grid row is used: GetIDNo fills RefID and
            ' FindItemWithID sets the shared R.
            Case "Refs"
                If frmAll2.ddlRefsRef.Text.ToUpper <> "ALL" Then
                    RefName = frmAll2.ddlRefsRef.Text
                Else
                    frmAll2.GetIDNo(frmAll2.DGRefs, RefID)
                    XRefs.FindItemWithID(RefID, R)
                    RefName = R.Text
                End If

            ' RefID is reused as the ID holder for teams and sites; FindItemWithID sets the shared
            ' T.
            Case "Teams"
                frmAll2.GetIDNo(frmAll2.DGTeams, RefID)
                XTeams.FindItemWithID(RefID, T)
                TeamName = T.Text

            ' This tab gives no filter, so the calendar opens on the first item of each drop-down.
            Case "School/Club/Groups"
                RefName = ""
                TeamName = ""
                SiteName = ""

            ' The shared Si is set by the lookup, and the filter uses its GameSite name.
            Case "Sites"
                frmAll2.GetIDNo(frmAll2.DGSites, RefID)
                XSites.FindItemWithID(RefID, Si)
                SiteName = Si.GameSite


            ' Each of the three drop-downs that is not "ALL" adds its own filter, so ref, team and
            ' site can be combined.
            Case "Games"

                If frmAll2.ddlGamesRef.Text.ToUpper() <> "ALL" Then RefName = frmAll2.ddlGamesRef.Text
                If frmAll2.ddlGamesTeam.Text.ToUpper() <> "ALL" Then TeamName = frmAll2.ddlGamesTeam.Text
                If frmAll2.ddlGamesGameSite.Text.ToUpper() <> "ALL" Then SiteName = frmAll2.ddlGamesGameSite.Text

            Case "Assignments"

                If frmAll2.ddlAsssRef.Text.ToUpper() <> "ALL" Then RefName = frmAll2.ddlAsssRef.Text
                If frmAll2.ddlAsssTeam.Text.ToUpper() <> "ALL" Then TeamName = frmAll2.ddlAsssTeam.Text
                If frmAll2.ddlAsssGameSite.Text.ToUpper() <> "ALL" Then SiteName = frmAll2.ddlAsssGameSite.Text

            ' Any other tab takes only the first drop-down that is not "ALL", in this order: games
            ' ref, assignments ref, games team, assignments team, games site, assignments site.
            ' For example, games ref "ALL" and assignments team set to a team name gives TeamName
            ' alone, even if a site is also chosen.
            Case Else
                If frmAll2.ddlGamesRef.Text.ToUpper() <> "ALL" Then
                    RefName = frmAll2.ddlGamesRef.Text
                ElseIf frmAll2.ddlAsssRef.Text.ToUpper() <> "ALL" Then
                    RefName = frmAll2.ddlAsssRef.Text
                ElseIf frmAll2.ddlGamesTeam.Text.ToUpper() <> "ALL" Then
                    TeamName = frmAll2.ddlGamesTeam.Text
                ElseIf frmAll2.ddlAsssTeam.Text.ToUpper() <> "ALL" Then
                    TeamName = frmAll2.ddlAsssTeam.Text
                ElseIf frmAll2.ddlGamesGameSite.Text.ToUpper() <> "ALL" Then
                    SiteName = frmAll2.ddlGamesGameSite.Text
                ElseIf frmAll2.ddlAsssGameSite.Text.ToUpper() <> "ALL" Then
                    SiteName = frmAll2.ddlAsssGameSite.Text
                End If

        End Select


        ' Resetting to index 0 first keeps a filter from an earlier showing from carrying over
        ' when no name is found now.
        If Cal.fCal.ddlGamesRef.Items.Count > 0 Then Cal.fCal.ddlGamesRef.SelectedIndex = 0
        If Cal.fCal.ddlGamesTeam.Items.Count > 0 Then Cal.fCal.ddlGamesTeam.SelectedIndex = 0
        If Cal.fCal.ddlGamesSite.Items.Count > 0 Then Cal.fCal.ddlGamesSite.SelectedIndex = 0

        ' A name is applied only when the drop-down holds exactly that item; otherwise the first
        ' item set above stays selected.
        If RefName <> "" And Cal.fCal.ddlGamesRef.Items.Contains(RefName) Then Cal.fCal.ddlGamesRef.Text = RefName

        If TeamName <> "" And Cal.fCal.ddlGamesTeam.Items.Contains(TeamName) Then Cal.fCal.ddlGamesTeam.Text = TeamName

        If SiteName <> "" And Cal.fCal.ddlGamesSite.Items.Contains(SiteName) Then Cal.fCal.ddlGamesSite.Text = SiteName


        Cal.bShowCal = True

        Cal.ShowCalHtml()

        ' The warning is shown only when past games are excluded and the calendar built no games;
        ' with past games included an empty calendar shows no message.
        If Cal.fCal.chkIncludePastGames.Checked = False And Cal.CalGames.Count = 0 Then
            MessageBox.Show("No future Games Scheduled", "No Games Available to Show",
                MessageBoxButtons.OK,
                MessageBoxIcon.Information)
        End If


        Exit Sub

    End Sub

    ''' <summary>
    ''' Calendar export of team schedules. ICalType is set before the call; the Excel and Text
    ''' export handlers further down do not set it.
    ''' </summary>
    Private Sub tsmiTeamCalendarFiles_Click(sender As Object, e As EventArgs) Handles tsmiTeamSchedulesCal.Click

        Try
            'Exports the Team Schedules to Calendar Files
            ICalType = 2 'Team Schedules 
            ' Errors are shown with their message instead of reaching the menu's caller.
            frmAll2.ExportTeamScheds("Calendar")
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Team Schedules to Calendar Files." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Calendar export of ref schedules, with ICalType set to 1 before frmAll2 builds the files.
    ''' </summary>
    Private Sub tsmiRefCalendarFiles_Click(sender As Object, e As EventArgs) Handles tsmiRefSchedulesCal.Click

        Try
            'Exports the Ref Schedules to Calendar Files
            ICalType = 1 'Ref Schedules 
            frmAll2.ExportRefScheds("Calendar")
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Ref Schedules to Calendar Files." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Emailing is attempted only when IsGmailSet(True, True) returns True; otherwise nothing else
    ''' happens here.
    ''' </summary>
    Private Sub tsmiEmailRefsCal_Click(sender As Object, e As EventArgs) Handles tsmiEmailRefsCal.Click
        Try 'Emails the Ref Schedules
            ICalType = 1 'Referee Schedules
            If IsGmailSet(True, True) Then
                frmAll2.EmailRefScheds("Calendar")
            End If
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Ref Schedules." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' The print handlers have no Try, so an exception from PrintRefScheds or PrintTeamScheds is
    ''' not caught here.
    ''' </summary>
    Private Sub tsmiPrintRefsCal_Click(sender As Object, e As EventArgs) Handles tsmiPrintRefsCal.Click
        ICalType = 1 'Print the Ref Schedules
        frmAll2.PrintRefScheds("Calendar")
    End Sub

    Private Sub tsmiPrintTeamCal_Click(sender As Object, e As EventArgs) Handles tsmiPrintTeamCal.Click
        ICalType = 2 'Prints the Team Schedules
        frmAll2.PrintTeamScheds("Calendar")
    End Sub

    ''' <summary>
    ''' Same pattern as the ref calendar email, with ICalType 2 for team schedules.
    ''' </summary>
    Private Sub tsmiEmailTeamsCal_Click(sender As Object, e As EventArgs) Handles tsmiEmailTeamsCal.Click

        Try 'Emails the Team Schedules
            ICalType = 2 'Team Schedules
            If IsGmailSet(True, True) Then
                frmAll2.EmailTeamScheds("Calendar")
            End If
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Team Schedules." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the group email window modally; nothing is reloaded afterwards.
    ''' </summary>
    Private Sub tsmiGroupEmail_Click(sender As Object, e As EventArgs) Handles tsmiGroupEmail.Click

        Dim FEmail As New formEmail
        FEmail.ShowDialog()

    End Sub

    Private Sub ChaptersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmiChapters.Click

        ' The chapters window is given the shared frmMain reference.
        Dim ChapterForm As New formChapters(frmMain)
        ChapterForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Setup loads the sites window before it is shown modally; InitTables runs after it closes so
    ''' that edits appear in the list window.
    ''' </summary>
    Private Sub tsmiViewSites_Click(sender As Object, e As EventArgs) Handles tsmiViewSites.Click
        ' Load the form with the most recent info from the database...
        frmSite.Setup()
        frmSite.ShowDialog()

        'Initialize the nessesary tables..
        frmAll2.InitTables()

    End Sub

    ''' <summary>
    ''' Sites list written to Excel by the list window.
    ''' </summary>
    Private Sub tsmiSitesExcel_Click(sender As Object, e As EventArgs) Handles tsmiSitesExcel.Click
        frmAll2.OutputExcel(Subject.Sites)
    End Sub

    ''' <summary>
    ''' Imports sites from an Excel file. This is the same sequence as ImportItems with XSites and
    ''' DSrc.Excel, written out in full.
    ''' </summary>
    Private Sub tsmiImportSitesExcel_Click(sender As Object, e As EventArgs) Handles tsmiImportSitesExcel.Click

        Try

            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Excel file to Import the Sites from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
            ' FilterIndex is 1-based, so 2 selects the "*.xlsx" filter as the default.
            OF1.FilterIndex = 2

            ' Cancel leaves the sites, flags and tables untouched.
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' Import is not given the path; it must be placed in ImportFileName before the call.
            ImportFileName = OF1.FileName

            ' False is passed because the source is not an Access or Sql Server database.
            XSites.Import(False, DSrc.Excel)

            ' The sites are flagged as changed only after Import returns without throwing; a
            ' failure goes to the Catch with the flag unchanged.
            blnSitesChanged = True
            frmAll2.InitTables()

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Text-file version of the sites import; the same order of steps applies.
    ''' </summary>
    Private Sub tsmiImportSitesText_Click(sender As Object, e As EventArgs) Handles tsmiImportSitesText.Click

        Try

            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Text File to Import the Sites from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.txt|*.txt|*.*|*.*"
            OF1.FilterIndex = 1

            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ImportFileName = OF1.FileName

            XSites.Import(False, DSrc.Text)

            blnSitesChanged = True
            frmAll2.InitTables()

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Opens a Sql Server database and shows its statistics once it is open.
    ''' </summary>
    Private Sub tsmiOpenSSDB_Click(sender As Object, e As EventArgs) Handles tsmiOpenSSDB.Click

        SSLogin(True)

    End Sub

    ''' <summary>
    ''' Switches to a Sql Server database chosen in the login window. The current database is held
    ''' first. On OK the current one is closed, Dbo is marked as Sql Server and OpenDatabase runs.
    ''' On success the list window is reloaded and shown. On failure the held database is reopened,
    ''' but only if one was open. Cancel leaves the current database open as it was.
    ''' </summary>
    Sub SSLogin(ByVal bShowStats As Boolean)

        Dim fSSLogin As formSSLogin
        Dim DBRes As Boolean

        HoldPreviousDB()

        fSSLogin = New formSSLogin
        ' The login form works on the same Dbo object that OpenDatabase then opens.
        fSSLogin.Db = Dbo

        If fSSLogin.ShowDialog() = DialogResult.OK Then

            Dbo.CloseDB()
            Dbo.bIsDbSqlServer = True

            DBRes = OpenDatabase(bShowStats)

            If DBRes Then
                frmAll2.InitAllTables()
                frmAll2.Show()
            Else
                ' With nothing held open there is nothing to go back to, and the program is left
                ' with no open database.
                If DboHold.bDBOpen Then
                    Dbo.CloseDB()
                    ReOpenPreviousDB()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Imports a chapter from an Access database; the flag tells Import_Chapter which kind of
    ''' source it is.
    ''' </summary>
    Private Sub tsmiImportChapterAccess_Click(sender As Object, e As EventArgs) Handles tsmiImportChapterAccess.Click
        Dim bIsSS As Boolean = False

        Import_Chapter(bIsSS)
    End Sub

    ''' <summary>
    ''' Sql Server version of the chapter import.
    ''' </summary>
    Private Sub tsmiImportChapterSS_Click(sender As Object, e As EventArgs) Handles tsmiImportChapterSS.Click
        Dim bIsSS As Boolean = True
        Import_Chapter(bIsSS)
    End Sub

    Private Sub formMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' F1 on the main window goes through the form's HelpProvider (HP, ShowHelp set in the
        ' designer), which needs the help file's real place.
        HP.HelpNamespace = HelpFile
        ' Shows which database is open as the window loads.
        LabelDatabase()
        ' Date in the preference's display format; Timer1 keeps it current afterwards.
        pnlDate.Text = Now.ToString(Pref.Display_mmddyy_Date)
        Timer1.Enabled = True
        ' The Sql Server menu items follow the saved "Enable Sql Server Databases" preference, as
        ' the Program Preferences window sets them.
        tsmiOpenSSDB.Enabled = Pref.bSSEnable
        tsmiCreateNewSSDB.Enabled = Pref.bSSEnable

        ' The list window comes up with the database that the start opened.
        If Dbo.bDBOpen Then
            ' Loads every table and item list before the list window is shown.
            frmAll2.InitAllTables()
            frmAll2.Show()
        End If
    End Sub

    Private Sub formMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The list window and the add/edit forms only hide themselves until gClosing is set.
        gClosing = True
        ' Preferences are saved every time the main window closes, whatever way the close is
        ' started.
        Pref.Write()
    End Sub

    ''' <summary>
    ''' Refreshes the date panel so it changes after midnight while the program stays open.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        pnlDate.Text = Now.ToString(Pref.Display_mmddyy_Date)
    End Sub

    Private Sub TmrReminderEmail_Tick(sender As Object, e As EventArgs) Handles TmrReminderEmail.Tick
        ' OpenDatabase enables the timer, so the check runs once, shortly after a database opens.
        TmrReminderEmail.Enabled = False
        ChkAndSendReminderEmail()
    End Sub

    ''' <summary>
    ''' The Open menu item and the Open toolbar button share this handler.
    ''' </summary>
    Private Sub tsmiOpenExistingDB_Click(sender As Object, e As EventArgs) Handles tsmiOpenExistingDB.Click, tsbOpen.Click
        Dim DBRes As Boolean

        OF1.InitialDirectory = Pref.DBDir
        OF1.FileName = ""
        OF1.Title = "Enter the Access Database to Open."
        OF1.CheckFileExists = True
        OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
        OF1.FilterIndex = 1

        If OF1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The current database is held so it can be reopened if the new one fails to open.
        HoldPreviousDB()

        ' The order matters: the old database is closed before Dbo is switched to Access and given
        ' the new file name, and only then does OpenDatabase run.
        Dbo.CloseDB()
        Dbo.bIsDbSqlServer = False
        Dbo.DbName = OF1.FileName

        DBRes = OpenDatabase(True)

        ' The result, success or failure, goes to ShowOpenedDatabase.
        ShowOpenedDatabase(DBRes)
    End Sub

    ''' <summary>
    ''' The New menu item and the New toolbar button share this handler.
    ''' </summary>
    Private Sub tsmiCreateNewDB_Click(sender As Object, e As EventArgs) Handles tsmiCreateNewDB.Click, tsbNew.Click
        CreatNewDatabaseMain(False)
    End Sub

    Private Sub tsmiProgramPreferences_Click(sender As Object, e As EventArgs) Handles tsmiProgramPreferences.Click
        ' Program-wide preferences, kept apart from the per-database preferences below.
        Pref.Edit()
    End Sub

    Private Sub DatabasePreferencesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatabasePreferencesToolStripMenuItem.Click
        ' The database preferences window is given this form and shown modally.
        Dim frmP As New formPreferencesDB(Me)
        frmP.ShowDialog()
    End Sub

    Private Sub tsmiExit_Click(sender As Object, e As EventArgs) Handles tsmiExit.Click
        ' Closing the main window ends the program; its Closing handler keeps the preferences.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The import menus of the lists: asks for the Access database, Excel file or text file (Src)
    ''' to import What from, hands its name on in ImportFileName (Import is given none), imports
    ''' Items from it, flags the lists that change (SetChanged) and reloads the tables.
    ''' </summary>
    Private Sub ImportItems(ByVal Items As clsItems, ByVal What As String, ByVal Src As DSrc, ByVal SetChanged As Action)
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.CheckFileExists = True
            ' Src sets the dialog's title and filter: AccessSS offers .mdb files, Excel defaults
            ' to .xlsx (FilterIndex 2), and any other value is treated as a text file.
            Select Case Src
                Case DSrc.AccessSS
                    OF1.Title = "Enter the Access Database to Import the " & What & " from."
                    OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
                    OF1.FilterIndex = 1
                Case DSrc.Excel
                    OF1.Title = "Enter the Excel file to Import the " & What & " from."
                    OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
                    OF1.FilterIndex = 2
                Case Else
                    OF1.Title = "Enter the Text File to Import the " & What & " from."
                    OF1.Filter = "*.txt|*.txt|*.*|*.*"
                    OF1.FilterIndex = 1
            End Select

            ' Cancel does nothing: no import, no changed flags and no reload.
            If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ImportFileName = OF1.FileName
                ' The first argument is True only for DSrc.AccessSS. SetChanged and the reload run
                ' only if Import returns without throwing.
                Items.Import(Src = DSrc.AccessSS, Src)
                SetChanged()
                frmAll2.InitTables()
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportRefsAccess_Click(sender As Object, e As EventArgs) Handles tsmiImportRefsAccess.Click
        ' Refs from an Access database; only blnRefsChanged is raised.
        ImportItems(XRefs, "Refs", DSrc.AccessSS, Sub() blnRefsChanged = True)
    End Sub

    Private Sub tsmiImportRefsExcel_Click(sender As Object, e As EventArgs) Handles tsmiImportRefsExcel.Click
        ImportItems(XRefs, "Refs", DSrc.Excel, Sub() blnRefsChanged = True)
    End Sub

    Private Sub tsmiImportRefsText_Click(sender As Object, e As EventArgs) Handles tsmiImportRefsText.Click
        ImportItems(XRefs, "Refs", DSrc.Text, Sub() blnRefsChanged = True)
    End Sub

    Private Sub tsmiImportSchoolsAccess_Click(sender As Object, e As EventArgs) Handles tsmiImportSchoolsAccess.Click
        ' The dialog title uses the database's name for its organization type in place of a fixed
        ' word.
        ImportItems(XSchClubs, DBPrefs.strOrgTypes, DSrc.AccessSS, Sub() blnSchClubsChanged = True)
    End Sub

    Private Sub tsmiImportSchoolsExcel_Click(sender As Object, e As EventArgs) Handles tsmiImportSchoolsExcel.Click
        ImportItems(XSchClubs, DBPrefs.strOrgTypes, DSrc.Excel, Sub() blnSchClubsChanged = True)
    End Sub

    Private Sub tsmiImportSchoolsText_Click(sender As Object, e As EventArgs) Handles tsmiImportSchoolsText.Click
        ImportItems(XSchClubs, DBPrefs.strOrgTypes, DSrc.Text, Sub() blnSchClubsChanged = True)
    End Sub

    Private Sub tsmiImportTeamsExcel_Click(sender As Object, e As EventArgs) Handles tsmiImportTeamsExcel.Click
        ' A teams import raises the school/club flag as well as the teams flag.
        ImportItems(XTeams, "Teams", DSrc.Excel, Sub()
                                                     blnSchClubsChanged = True
                                                     blnTeamsChanged = True
                                                 End Sub)
    End Sub

    Private Sub tsmiImportTeamsText_Click(sender As Object, e As EventArgs) Handles tsmiImportTeamsText.Click
        ImportItems(XTeams, "Teams", DSrc.Text, Sub()
                                                    blnSchClubsChanged = True
                                                    blnTeamsChanged = True
                                                End Sub)
    End Sub

    Private Sub tsmiImportGamesAccess_Click(sender As Object, e As EventArgs) Handles tsmiImportGamesAccess.Click
        ' Assignments are the games' ref slots, so they change with the games.
        ImportItems(XGames, "Games", DSrc.AccessSS, Sub()
                                                        ' Both games and assignments are flagged for every
                                                        ' games import, whatever the source.
                                                        blnGamesChanged = True
                                                        blnAsssChanged = True
                                                    End Sub)
    End Sub

    Private Sub tsmiImportGamesExcel_Click(sender As Object, e As EventArgs) Handles tsmiImportGamesExcel.Click
        ImportItems(XGames, "Games", DSrc.Excel, Sub()
                                                     blnGamesChanged = True
                                                     blnAsssChanged = True
                                                 End Sub)
    End Sub

    Private Sub tsmiImportGamesText_Click(sender As Object, e As EventArgs) Handles tsmiImportGamesText.Click
        ImportItems(XGames, "Games", DSrc.Text, Sub()
                                                    blnGamesChanged = True
                                                    blnAsssChanged = True
                                                End Sub)
    End Sub

    Private Sub tsmiImportAssignmentsExcel_Click(sender As Object, e As EventArgs) Handles tsmiImportAssignmentsExcel.Click
        ' An assignment row can add its game, as clsAsss.Import does.
        ImportItems(XAsss, "Assignments", DSrc.Excel, Sub()
                                                          ' The games flag is raised too, for the reason given
                                                          ' above.
                                                          blnGamesChanged = True
                                                          blnAsssChanged = True
                                                      End Sub)
    End Sub

    Private Sub tsmiImportAssignmentsText_Click(sender As Object, e As EventArgs) Handles tsmiImportAssignmentsText.Click
        ImportItems(XAsss, "Assignments", DSrc.Text, Sub()
                                                         blnGamesChanged = True
                                                         blnAsssChanged = True
                                                     End Sub)
    End Sub

    Private Sub tsbShowListAllForm_Click(sender As Object, e As EventArgs) Handles tsbShowListAllForm.Click
        ' Reloads the item lists as well as the grids (the button's tool tip).
        frmAll2.InitAllItemsTables()
        frmAll2.Show()
        ' Activate brings the list window to the front when it is already showing.
        frmAll2.Activate()
    End Sub

    Private Sub tsmiViewAllList_Click(sender As Object, e As EventArgs) Handles tsmiViewAllList.Click
        ' Reloads all tables before showing and bringing forward the list window.
        frmAll2.InitAllTables()
        frmAll2.Show()
        frmAll2.Activate()
    End Sub

    Private Sub tsmiViewRefForm_Click(sender As Object, e As EventArgs) Handles tsmiViewRefForm.Click
        ' Each View item follows the same order: Setup loads the form, ShowDialog keeps it modal,
        ' and InitTables refreshes the list window once it closes.
        frmRef.Setup()
        frmRef.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub tsmiViewSchoolClubs_Click(sender As Object, e As EventArgs) Handles tsmiViewSchoolClubs.Click
        frmSch.Setup()
        frmSch.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub tsmiViewTeams_Click(sender As Object, e As EventArgs) Handles tsmiViewTeams.Click
        frmTeam.Setup()
        frmTeam.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub tsmiViewGames_Click(sender As Object, e As EventArgs) Handles tsmiViewGames.Click
        frmGame.Setup()
        frmGame.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub tsmiViewAssignments_Click(sender As Object, e As EventArgs) Handles tsmiViewAssignments.Click
        frmAss.Setup()
        frmAss.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub tsmiToolBar_Click(sender As Object, e As EventArgs) Handles tsmiToolBar.Click
        ' The check mark is toggled first, and the toolbar's visibility then follows it.
        tsmiToolBar.Checked = Not tsmiToolBar.Checked
        ToolStrip1.Visible = tsmiToolBar.Checked
    End Sub

    Private Sub tsmiStatusBar_Click(sender As Object, e As EventArgs) Handles tsmiStatusBar.Click
        tsmiStatusBar.Checked = Not tsmiStatusBar.Checked
        ' The status bar's visibility follows the check mark in the same way.
        stbMain.Visible = tsmiStatusBar.Checked
    End Sub

    Private Sub tsmiRefsExcel_Click(sender As Object, e As EventArgs) Handles tsmiRefsExcel.Click
        ' Each list has an Excel export through OutputExcel and a text export through
        ' PutOutTextList, keyed by its Subject value.
        frmAll2.OutputExcel(Subject.Refs)
    End Sub

    Private Sub tsmiRefsText_Click(sender As Object, e As EventArgs) Handles tsmiRefsText.Click
        frmAll2.PutOutTextList(Subject.Refs)
    End Sub

    Private Sub tsmiSchClubsExcel_Click(sender As Object, e As EventArgs) Handles tsmiSchClubsExcel.Click
        frmAll2.OutputExcel(Subject.SchoolClubs)
    End Sub

    Private Sub tsmiSchClubsText_Click(sender As Object, e As EventArgs) Handles tsmiSchClubsText.Click
        frmAll2.PutOutTextList(Subject.SchoolClubs)
    End Sub

    Private Sub tsmiTeamsExcel_Click(sender As Object, e As EventArgs) Handles tsmiTeamsExcel.Click
        frmAll2.OutputExcel(Subject.Teams)
    End Sub

    Private Sub tsmiTeamsText_Click(sender As Object, e As EventArgs) Handles tsmiTeamsText.Click
        frmAll2.PutOutTextList(Subject.Teams)
    End Sub

    Private Sub tsmiSitesText_Click(sender As Object, e As EventArgs) Handles tsmiSitesText.Click
        frmAll2.PutOutTextList(Subject.Sites)
    End Sub

    Private Sub tsmiGamesExcel_Click(sender As Object, e As EventArgs) Handles tsmiGamesExcel.Click
        frmAll2.OutputExcel(Subject.Games)
    End Sub

    Private Sub tsmiGamesText_Click(sender As Object, e As EventArgs) Handles tsmiGamesText.Click
        frmAll2.PutOutTextList(Subject.Games)
    End Sub

    Private Sub tsmiAssignmentsExcel_Click(sender As Object, e As EventArgs) Handles tsmiAssignmentsExcel.Click
        frmAll2.OutputExcel(Subject.Assignments)
    End Sub

    Private Sub tsmiAssignmentsText_Click(sender As Object, e As EventArgs) Handles tsmiAssignmentsText.Click
        frmAll2.PutOutTextList(Subject.Assignments)
    End Sub

    ''' <summary>
    ''' The list Subject of the list window's current tab. The tab texts carry a count, so the tab
    ''' page itself is compared. False for a tab with no list export (Videos).
    ''' </summary>
    Private Function CurrentTabSubject(ByRef elist As Subject) As Boolean
        ' Tabs are matched by page reference, not by caption, so counts added to the captions do
        ' not affect the match.
        Dim tp As TabPage = frmAll2.TC.SelectedTab
        If tp Is frmAll2.RefsTab Then
            elist = Subject.Refs
        ElseIf tp Is frmAll2.SchClubTab Then
            elist = Subject.SchoolClubs
        ElseIf tp Is frmAll2.LeaguesTab Then
            elist = Subject.Leagues
        ElseIf tp Is frmAll2.TeamsTab Then
            elist = Subject.Teams
        ElseIf tp Is frmAll2.SitesTab Then
            elist = Subject.Sites
        ElseIf tp Is frmAll2.GamesTab Then
            elist = Subject.Games
        ElseIf tp Is frmAll2.AsssTab Then
            elist = Subject.Assignments
        ElseIf tp Is frmAll2.PlayersTab Then
            elist = Subject.Players
        Else
            ' elist is left unchanged here, and both callers do nothing on False.
            Return False
        End If
        Return True
    End Function

    Private Sub tsbListCurrentTab_Click(sender As Object, e As EventArgs) Handles tsbListCurrentTab.Click
        Dim elist As Subject
        ' elist is read only when CurrentTabSubject returns True, so its starting value does not
        ' matter.
        If CurrentTabSubject(elist) Then frmAll2.PutOutTextList(elist)
    End Sub

    Private Sub tsbExcelCurrentTab_Click(sender As Object, e As EventArgs) Handles tsbExcelCurrentTab.Click
        Dim elist As Subject
        ' Excel version of the current-tab export, with the same guard.
        If CurrentTabSubject(elist) Then frmAll2.OutputExcel(elist)
    End Sub

    Private Sub tsmiRefSchedulesExcel_Click(sender As Object, e As EventArgs) Handles tsmiRefSchedulesExcel.Click
        Try
            ' The Excel and Text schedule exports do not set ICalType; only the calendar handlers
            ' do.
            frmAll2.ExportRefScheds("Excel")
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Ref Schedules to Excel." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiRefSchedulesText_Click(sender As Object, e As EventArgs) Handles tsmiRefSchedulesText.Click
        Try
            frmAll2.ExportRefScheds("Text")
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Ref Schedules to Text." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiTeamSchedulesExcel_Click(sender As Object, e As EventArgs) Handles tsmiTeamSchedulesExcel.Click
        Try
            frmAll2.ExportTeamScheds("Excel")
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Team Schedules to Excel." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiTeamSchedulesText_Click(sender As Object, e As EventArgs) Handles tsmiTeamSchedulesText.Click
        Try
            frmAll2.ExportTeamScheds("Text")
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Team Schedules to Text." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsbExcelRefSch_Click(sender As Object, e As EventArgs) Handles tsbExcelRefSch.Click
        ' PerformClick runs the menu item's own handler, so the toolbar button gets the same Try
        ' and error message.
        tsmiRefSchedulesExcel.PerformClick()
    End Sub

    Private Sub tsbExcelTeamSch_Click(sender As Object, e As EventArgs) Handles tsbExcelTeamSch.Click
        tsmiTeamSchedulesExcel.PerformClick()
    End Sub

    Private Sub tsmiPrintRefsExcel_Click(sender As Object, e As EventArgs) Handles tsmiPrintRefsExcel.Click
        ' Printing uses the same "Excel"/"Text"/"Calendar" format strings as the exports, with no
        ' error handling here.
        frmAll2.PrintRefScheds("Excel")
    End Sub

    Private Sub tsmiPrintRefsText_Click(sender As Object, e As EventArgs) Handles tsmiPrintRefsText.Click
        frmAll2.PrintRefScheds("Text")
    End Sub

    Private Sub tsmiPrintTeamExcel_Click(sender As Object, e As EventArgs) Handles tsmiPrintTeamExcel.Click
        frmAll2.PrintTeamScheds("Excel")
    End Sub

    Private Sub tsmiPrintTeamText_Click(sender As Object, e As EventArgs) Handles tsmiPrintTeamText.Click
        frmAll2.PrintTeamScheds("Text")
    End Sub

    Private Sub tsmiPrinterSetup_Click(sender As Object, e As EventArgs) Handles tsmiPrinterSetup.Click
        Try
            ' The page setup dialog is given a new PrintDocument, and the saved page and printer
            ' settings are put back in before it opens.
            Dim PrintDocument1 As New System.Drawing.Printing.PrintDocument
            PSD.Document = PrintDocument1
            PSD.PageSettings = PSDPageSettings
            PSD.PrinterSettings = PSDPrinterSettings
            ' The settings are stored back only on OK; Cancel keeps the earlier ones.
            If PSD.ShowDialog() = DialogResult.OK Then
                PSDPageSettings = PSD.PageSettings
                PSDPrinterSettings = PSD.PrinterSettings
            End If
        Catch ex As Exception
            MessageBox.Show("Printer Setup encountered a problem:" & vbCrLf & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub tsmiCreateTeams_Click(sender As Object, e As EventArgs) Handles tsmiCreateTeams.Click
        ' Teams can only be created once there is something to contain them
        If XSchClubs.oItems.Count > 1 Then
            Dim f As New formCreateTeams
            f.ShowDialog()
            Exit Sub
        End If
        ' The message uses the database's own name for its organization type.
        MessageBox.Show("No " & DBPrefs.strOrgTypes & " have been defined yet." & vbCrLf & "This menu item creates teams for the currently defined " & DBPrefs.strOrgTypes & ".  First define the " & DBPrefs.strOrgTypes & " to contain the teams.", "No " & DBPrefs.strOrgTypes & " defined to contain the Teams.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub tsmiCreateGames_Click(sender As Object, e As EventArgs) Handles tsmiCreateGames.Click
        ' Opens the create-games window modally, with no check before it and no reload after.
        Dim f As New formCreateGames
        f.ShowDialog()
    End Sub

    Private Sub tsmiSetAssignments_Click(sender As Object, e As EventArgs) Handles tsmiSetAssignments.Click
        Dim f As New formSetAssignments
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' The Help Contents menu item and the Help toolbar button share this handler; HelpNamespace is
    ''' set again before each use.
    ''' </summary>
    Private Sub tsmiHelpContents_Click(sender As Object, e As EventArgs) Handles tsmiHelpContents.Click, tsbHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub

    Private Sub formMain_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on: "?" anywhere in the window shows the help the form's HelpProvider gives.
        If e.KeyChar = "?"c Then tsmiHelpContents_Click(sender, e)
    End Sub

    Private Sub tsmiTeamSchedules_Click(sender As Object, e As EventArgs) Handles tsmiTeamSchedules.Click
        ' The parent item opens its Excel, Text and Calendar items.
        tsmiTeamSchedules.ShowDropDown()
    End Sub

    Private Sub tsmiHelpIndex_Click(sender As Object, e As EventArgs) Handles tsmiHelpIndex.Click
        HP.HelpNamespace = HelpFile
        ' Same help file, opened at its index.
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.Index)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim f As New formAbout
        f.ShowDialog()
    End Sub

    Private Sub RefSchedulerWebPageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefSchedulerWebPageToolStripMenuItem.Click
        ' Each of these three items hands a fixed web page address to StartProcess.
        Dim strWebSite As String = "https://www.selrorex.com/Ref_Scheduler.aspx"
        StartProcess(strWebSite)
    End Sub

    Private Sub RefSchedulerOnlineViewerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefSchedulerOnlineViewerToolStripMenuItem.Click
        Dim strWebSite As String = "https://www.selrorex.com/Ref_Schedule_Viewer.aspx"
        StartProcess(strWebSite)
    End Sub

    Private Sub ContactBraveLioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContactBraveLioToolStripMenuItem.Click
        Dim strWebSite As String = "https://www.selrorex.com/Contact.aspx"
        StartProcess(strWebSite)
    End Sub

    Private Sub tsmiEmailRefsExcel_Click(sender As Object, e As EventArgs) Handles tsmiEmailRefsExcel.Click
        Try 'Emails the Ref Schedules
            ' The Excel and Text schedule emails use the same IsGmailSet gate as the calendar
            ' email, without setting ICalType.
            If IsGmailSet(True, True) Then
                frmAll2.EmailRefScheds("Excel")
            End If
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Ref Schedules." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiEmailRefsText_Click(sender As Object, e As EventArgs) Handles tsmiEmailRefsText.Click
        Try
            If IsGmailSet(True, True) Then
                frmAll2.EmailRefScheds("Text")
            End If
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Ref Schedules." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsbMailRefSch_Click(sender As Object, e As EventArgs) Handles tsbMailRefSch.Click
        ' The toolbar mail button always sends the Excel form of the ref schedules, through the
        ' menu item's handler.
        tsmiEmailRefsExcel.PerformClick()
    End Sub

    Private Sub tsmiEmailTeamsExcel_Click(sender As Object, e As EventArgs) Handles tsmiEmailTeamsExcel.Click
        Try 'Emails the Team Schedules
            If IsGmailSet(True, True) Then
                frmAll2.EmailTeamScheds("Excel")
            End If
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Team Schedules." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiEmailTeamsText_Click(sender As Object, e As EventArgs) Handles tsmiEmailTeamsText.Click
        Try
            If IsGmailSet(True, True) Then
                frmAll2.EmailTeamScheds("Text")
            End If
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Team Schedules." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsbMailTeamSch_Click(sender As Object, e As EventArgs) Handles tsbMailTeamSch.Click
        ' The toolbar button sends the Excel form of the team schedules.
        tsmiEmailTeamsExcel.PerformClick()
    End Sub

    Private Sub tsmiEmailRefsInternetPasswords_Click(sender As Object, e As EventArgs) Handles tsmiEmailRefsInternetPasswords.Click
        Try
            If IsGmailSet(True, True) Then
                ' Gated by IsGmailSet like the other email actions; the emailing itself is done by
                ' frmAll2.
                frmAll2.EmailRefPasswords()
            End If
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Ref Internet Passwords." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub CheckSendReminderEmailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckSendReminderEmailsToolStripMenuItem.Click
        Try
            If IsGmailSet(True, True) Then
                ' Asked for by hand, so the check runs even where the automatic one would not.
                bSendReminderEmailForce = True
                ChkAndSendReminderEmail()
            End If
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Sending Reminder Emails." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiCurrentDatabase_Click(sender As Object, e As EventArgs) Handles tsmiCurrentDatabase.Click
        Try
            If IsGmailSet(True, True) Then
                ' Email of the open database, behind the same IsGmailSet check.
                frmAll2.EmailCurrentDatabase()
            End If
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing the Current Database." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
