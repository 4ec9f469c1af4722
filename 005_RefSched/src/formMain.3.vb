Imports RefSched.clsGlobals

Partial Public Class formMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the HTML block describing one game. A directions link from the ref's address is
    ''' built only for a single ref with a nonzero ID and a non-blank street address; otherwise the
    ''' link just searches the game site.
    ''' </summary>
    Function EmailGameDesc(ByVal G As clsGame, ByVal NRefs As Integer, ByRef R As clsRef) As String
        Dim SiteAddr As String
        Dim bHasAddress As Boolean = True
        ' With several recipients there is no single start address, so the plain map search is
        ' used.
        If NRefs > 1 Then bHasAddress = False
        If R Is Nothing Then
            bHasAddress = False
        ElseIf R.ID = 0 Or R.StreetAddr.Trim.Length = 0 Then
            bHasAddress = False
        End If

        If bHasAddress Then
            SiteAddr = "<b><a href='" & "https://maps.google.com/maps?saddr=" & R.Address & "&daddr=" & G.GameSiteAddress & "' target='_Blank'>" & G.GameSiteAddress & "</a></b><br /><br />"
        Else
            SiteAddr = "<b><a href='https://maps.google.com?q=" & G.GameSiteAddress & "' target='_Blank'>" & G.GameSiteAddress & "</a></b><br /><br />"
        End If
        Return G.ShortText & "<br />Game Date: " & G.GameDate.ToShortDateString & "<br />Game Time: " & G.GameDate.ToShortTimeString & "<br />Game Site: " & G.GameSite & "<br />Game Site Address: " & SiteAddr
    End Function

    Function EmailRefGame(ByRef RefsToMail As Collection, ByVal Gin As clsGame, ByVal IEmailType As Integer) As Boolean
        Dim SmtpMail As New System.Net.Mail.SmtpClient
        Dim iref As Integer = 0
        Dim RefMailed As String = ""
        Dim ERMsg As System.Net.Mail.MailMessage = Nothing

        Try

            ' G is set before EmailSubject and EmailBody are called below.
            G = Gin


            ' Things seem to work with the gmail server set as follows. I am unsure how to do it for the server non-SSL
            If SetupGmailServer(SmtpMail, ERMsg, False) Then
                Cursor = Cursors.WaitCursor

                ' Refs with an empty Email are skipped; iref counts only the ones actually added
                ' as recipients.
                For Each R In RefsToMail
                    If R.Email.Length > 0 Then
                        ERMsg.To.Add(R.Email)
                        iref = iref + 1
                        ' The test is on the collection size, not iref, so a one-entry collection
                        ' gets the two-line "name / Email Address" layout and larger ones get one
                        ' "name (email)" line each.
                        If RefsToMail.Count = 1 Then
                            RefMailed = R.Text & vbNewLine & "Email Address: " & R.Email
                        Else
                            RefMailed = RefMailed & R.Text & " (" & R.Email & ")" & vbNewLine
                        End If
                    End If
                Next

                ' If no ref had an address, nothing is sent and the function returns False.
                If iref > 0 Then
                    ERMsg.Subject = EmailSubject(IEmailType)
                    ERMsg.Body = EmailBody(RefsToMail, IEmailType)
                    ERMsg.IsBodyHtml = True
                    Try
                        Cursor = Cursors.WaitCursor
                        SmtpMail.Send(ERMsg)
                        Cursor = Cursors.Default
                        MessageBox.Show("Mail sent to: " & vbCrLf & vbCrLf & RefMailed, "Mail Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' True is returned only after Send completes without an exception.
                        Return True

                    Catch Ex1 As Exception
                        Cursor = Cursors.Default
                        ShowEmailErrorMessage(1, Ex1)
                        Return False
                    End Try

                End If
            End If

        Catch Ex As Exception
            MessageBox.Show("Email problem", "Problem sending email message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return False

    End Function

    Private Sub tsbCalendar_Click(sender As Object, e As EventArgs) Handles tsbCalendar.Click
        ShowCalendar()
    End Sub

    Private Sub tsmiCaledar_Click(sender As Object, e As EventArgs) Handles tsmiCaledar.Click
        ShowCalendar()
    End Sub

    Sub ShowCalendar()
        Dim RefID As Integer
        Dim RefName As String = ""
        Dim TeamName As String = ""
        Dim SiteName As String = ""

        ' bShowCal stays False while the calendar is redrawn and its filters are reset, and is set
        ' back to True only just before ShowCalHtml.
        Cal.bShowCal = False

        Cal.DrawCalendar()

        ' The filter comes from whichever tab is active in frmAll2, matched on the tab caption
        ' text.
        Select Case frmAll2.TC.SelectedTab.Text

            Case "Refs"
                If frmAll2.ddlRefsRef.Text.ToUpper <> "ALL" Then
                    RefName = frmAll2.ddlRefsRef.Text
                Else
                    ' With "ALL" chosen, the ref on the selected grid row is used instead.
                    frmAll2.GetIDNo(frmAll2.DGRefs, RefID)
                    XRefs.FindItemWithID(RefID, R)
                    RefName = R.Text
                End If

            Case "Teams"
                frmAll2.GetIDNo(frmAll2.DGTeams, RefID)
                XTeams.FindItemWithID(RefID, T)
                TeamName = T.Text

            Case "School/Club/Groups"
                ' This tab sets no filter, so the calendar shows everything.
                RefName = ""
                TeamName = ""
                SiteName = ""

            Case "Sites"
                frmAll2.GetIDNo(frmAll2.DGSites, RefID)
                XSites.FindItemWithID(RefID, Si)
                SiteName = Si.GameSite


            Case "Games", "Assignments"

                If frmAll2.ddlGamesRef.Text.ToUpper() <> "ALL" Then RefName = frmAll2.ddlGamesRef.Text
                If frmAll2.ddlGamesTeam.Text.ToUpper() <> "ALL" Then TeamName = frmAll2.ddlGamesTeam.Text
                If frmAll2.ddlGamesGameSite.Text.ToUpper() <> "ALL" Then SiteName = frmAll2.ddlGamesGameSite.Text

            Case Else
                ' Only the first filter that is not "ALL" is used, in this order: games ref,
                ' assignments ref, games team, assignments team, games site, assignments site.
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


        ' Every filter is reset to its first entry so that no selection from an earlier view
        ' carries over.
        If Cal.fCal.ddlGamesRef.Items.Count > 0 Then Cal.fCal.ddlGamesRef.SelectedIndex = 0
        If Cal.fCal.ddlGamesTeam.Items.Count > 0 Then Cal.fCal.ddlGamesTeam.SelectedIndex = 0
        If Cal.fCal.ddlGamesSite.Items.Count > 0 Then Cal.fCal.ddlGamesSite.SelectedIndex = 0

        ' A name is applied only if the calendar's list contains it; otherwise that filter stays
        ' on its first entry.
        If RefName <> "" And Cal.fCal.ddlGamesRef.Items.Contains(RefName) Then Cal.fCal.ddlGamesRef.Text = RefName

        If TeamName <> "" And Cal.fCal.ddlGamesTeam.Items.Contains(TeamName) Then Cal.fCal.ddlGamesTeam.Text = TeamName

        If SiteName <> "" And Cal.fCal.ddlGamesSite.Items.Contains(SiteName) Then Cal.fCal.ddlGamesSite.Text = SiteName


        Cal.bShowCal = True

        Cal.ShowCalHtml()

        ' The warning appears only when past games are excluded, so an empty calendar that
        ' includes past games shows no message.
        If Cal.fCal.chkIncludePastGames.Checked = False And Cal.CalGames.Count = 0 Then
            MessageBox.Show("No future Games Scheduled", "No Games Available to Show",
                MessageBoxButtons.OK,
                MessageBoxIcon.Information)
        End If


        Exit Sub

    End Sub

    Private Sub tsmiTeamCalendarFiles_Click(sender As Object, e As EventArgs) Handles tsmiTeamSchedulesCal.Click

        Try
            'Exports the Team Schedules to Calendar Files
            ICalType = 2 'Team Schedules 
            frmAll2.ExportTeamScheds("Calendar")
        Catch Ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Team Schedules to Calendar Files." & vbCrLf & vbCrLf & Ex.Message, "Unexpected Exception",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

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

    Private Sub tsmiPrintRefsCal_Click(sender As Object, e As EventArgs) Handles tsmiPrintRefsCal.Click
        ICalType = 1 'Print the Ref Schedules
        frmAll2.PrintRefScheds("Calendar")
    End Sub

    Private Sub tsmiPrintTeamCal_Click(sender As Object, e As EventArgs) Handles tsmiPrintTeamCal.Click
        ICalType = 2 'Prints the Team Schedules
        frmAll2.PrintTeamScheds("Calendar")
    End Sub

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

    Private Sub tsmiGroupEmail_Click(sender As Object, e As EventArgs) Handles tsmiGroupEmail.Click

        Dim FEmail As New formEmail
        FEmail.ShowDialog()

    End Sub

    Private Sub ChaptersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmiChapters.Click

        Dim ChapterForm As New formChapters(frmMain)
        ChapterForm.ShowDialog()

    End Sub

    Private Sub tsmiViewSites_Click(sender As Object, e As EventArgs) Handles tsmiViewSites.Click
        ' Load the form with the most recent info from the database...
        frmSite.Setup()
        ' InitTables runs after the dialog closes so the tables pick up any site edits.
        frmSite.ShowDialog()

        'Initialize the nessesary tables..
        frmAll2.InitTables()

    End Sub

    Private Sub tsmiSitesExcel_Click(sender As Object, e As EventArgs) Handles tsmiSitesExcel.Click
        frmAll2.OutputExcel(Subject.Sites)
    End Sub

    Private Sub tsmiImportSitesExcel_Click(sender As Object, e As EventArgs) Handles tsmiImportSitesExcel.Click

        Try

            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Excel file to Import the Sites from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
            ' FilterIndex is 1-based, so 2 preselects *.xlsx.
            OF1.FilterIndex = 2

            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' XSites.Import is given no file name, so ImportFileName has to be set before the
            ' call.
            ImportFileName = OF1.FileName

            XSites.Import(False, DSrc.Excel)

            ' The sites flag is set and the tables are reloaded only when Import does not throw.
            blnSitesChanged = True
            frmAll2.InitTables()

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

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

    Private Sub tsmiOpenSSDB_Click(sender As Object, e As EventArgs) Handles tsmiOpenSSDB.Click

        SSLogin(True)

    End Sub

    Sub SSLogin(ByVal bShowStats As Boolean)

        Dim fSSLogin As formSSLogin
        Dim DBRes As Boolean

        ' The current database is held before the login dialog so it can be reopened if the SQL
        ' Server open fails.
        HoldPreviousDB()

        fSSLogin = New formSSLogin
        fSSLogin.Db = Dbo

        ' If the dialog is cancelled, the current database stays open and unchanged.
        If fSSLogin.ShowDialog() = DialogResult.OK Then

            Dbo.CloseDB()
            ' The flag is set before OpenDatabase so the open is done as SQL Server.
            Dbo.bIsDbSqlServer = True

            DBRes = OpenDatabase(bShowStats)

            If DBRes Then
                frmAll2.InitAllTables()
                frmAll2.Show()
            Else
                ' The previous database is reopened only if it was open when it was held;
                ' otherwise none stays open.
                If DboHold.bDBOpen Then
                    Dbo.CloseDB()
                    ReOpenPreviousDB()
                End If
            End If

        End If

    End Sub

    Private Sub tsmiImportChapterAccess_Click(sender As Object, e As EventArgs) Handles tsmiImportChapterAccess.Click
        Dim bIsSS As Boolean = False

        Import_Chapter(bIsSS)
    End Sub

    Private Sub tsmiImportChapterSS_Click(sender As Object, e As EventArgs) Handles tsmiImportChapterSS.Click
        Dim bIsSS As Boolean = True
        Import_Chapter(bIsSS)
    End Sub
End Class
