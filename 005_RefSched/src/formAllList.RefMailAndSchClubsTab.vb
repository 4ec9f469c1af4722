' Emails sign-in details or schedules to a chosen set of referees, and runs the school/club tab of
' the list form. Both mail routines pick refs, offering the full list first when the grid is
' filtered. They prepare the SMTP client through SetupGmailServer and then walk the picked rows by
' ID, loading each ref into the shared R and counting sends for a closing summary. The mail loops
' and CalFunction share blnEECancel as a stop flag that prompts can set. The school/club tab
' builds a filtered, sorted query from three drop-downs and binds it to the grid, with
' ILoadedSchClub keeping the drop-down handlers from reloading while the selectors are being
' filled.
Imports System.Net.Mail
Imports System.IO
Imports ET

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    'SchoolClub Page

    'Generalized


    Public Sub EmailRefPasswords()
        Dim Mail1 As MailMessage = Nothing
        Dim SmtpMail As New SmtpClient()
        Dim RefId As Integer
        Dim TblRefsSelect As DataTable
        Dim SmtpEleTab As clsETEleTab = Nothing
        Dim Count As Integer = 0
        Dim CountNoAddress As Integer = 0
        Dim DR As DataRow

        ' blnEECancel is shared state that prompts can set. Clearing it first keeps a cancel left
        ' over from an earlier run from ending this one at once.
        blnEECancel = False

        ' The ref collection size minus one is used as the full ref total, as elsewhere in this
        ' form. If oItems holds 61 items and the grid shows 40 rows, the user is asked about
        ' widening to all 60; with 60 rows shown the question is skipped.
        If frmAll2.TblRefs.Rows.Count < (XRefs.oItems.Count - 1) Then
            If AskYesNoCancel("Currently a Subset of Refs are Displayed." & vbCrLf & vbCrLf & "Select from All Refs?", "Refs to Select from", Pref.bExportInform) Then frmAll2.ShowAllRefs()
            If blnEECancel Then Exit Sub
        End If

        ' The returned table's first column holds the ref ID, read in the loop below. An empty
        ' table means nothing was picked, so no mail is prepared.
        TblRefsSelect = EtSelectRefs(SmtpEleTab, "Refs to Email Passwords")
        If TblRefsSelect.Rows.Count = 0 Then Exit Sub

        ' Msg collects the names of refs skipped for a missing address or password. It is blanked
        ' at the end if none were skipped, so the summary then carries no empty heading.
        Msg = "Emails not sent to:" & vbCrLf & vbCrLf

        ' If setup returns False the loop never runs, and the summary reports 0 of the picked
        ' count.
        If SetupGmailServer(SmtpMail, Mail1, False) Then

            For Each DR In TblRefsSelect.Rows

                Me.Cursor = Cursors.WaitCursor
                RefId = Convert.ToInt32(DR.Item(0))

                ' GetItem fills the shared R. An unknown ID is reported and skipped without
                ' touching either counter.
                If XRefs.GetItem(RefId, R) = False Then
                    MessageBox.Show("Ref not found ID: " & RefId.ToString, "Ref not found")
                    Continue For
                End If

                Try
                    Mail1 = New MailMessage()
                    ' A missing address and a missing password both add to the same skipped list
                    ' and counter. OK moves on to the next ref; Cancel leaves the loop without
                    ' setting blnEECancel, so the closing message still reads as completed.
                    If R.Email.Length = 0 Then
                        Me.Cursor = Cursors.Default
                        Msg = Msg & R.Text & vbCrLf
                        CountNoAddress = CountNoAddress + 1
                        If MessageBox.Show(R.Text & " has no Email Address specified so this email will not be sent.", "Missing Email Address", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel Then Exit For
                        Continue For
                    End If

                    If R.Password.Length = 0 Then
                        Me.Cursor = Cursors.Default
                        Msg = Msg & R.Text & vbCrLf
                        CountNoAddress = CountNoAddress + 1
                        If MessageBox.Show(R.Text & " has no Internet Password specified so this email will not be sent.", "Missing Internet Password", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel Then Exit For
                        Continue For
                    End If

                    ' An address that MailAddress or To.Add rejects throws to the outer Catch,
                    ' which ends the whole run rather than only this ref.
                    Mail1.To.Add(R.Email)
                    Mail1.From = New MailAddress(Pref.AssignersEmailAddr)
                    Mail1.IsBodyHtml = True
                    ' The HTML body carries the chapter code, R.Text as the username and the ref's
                    ' password, so each message is built fresh per ref.
                    Mail1.Body = "Your " & DBPrefs.Sport & " Reffing Schedule is available on the internet at this location: <a href='https://www.refschedule.example/RefNet/RN_Login.aspx'>Ref Schedule Web Version</a><br /><br />Your login requires the following information<br /><br />" &
                           "Chapter Code: " & Chapter_Code & "<br />" &
                           "Username: " & R.Text & "<br />" &
                           "Password: " & R.Password & "<br /><br />" &
                           "Please let us know if you experience any difficulties accessing your Schedule.<br /><br />" &
                           "Thank you"
                    Mail1.Subject = DBPrefs.Sport & " Reffing Schedule Internet Access for: " & R.Text

                    ' The inner Try separates send failures, shown through ShowEmailErrorMessage,
                    ' from failures while building the message. Either one stops the loop.
                    Try
                        SmtpMail.Send(Mail1)
                        Count = Count + 1
                        ' Count rises only after Send returns. The cancel flag is checked after
                        ' each send so a stop request ends the run between messages.
                        If blnEECancel Then Exit For
                    Catch g As Exception
                        Me.Cursor = Cursors.Default
                        ShowEmailErrorMessage(1, g)
                        Exit For
                    End Try

                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Email problems: " & ex.Message, "Email Problems", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit For
                End Try

            Next

        End If

        Me.Cursor = Cursors.Default

        ' Clearing Msg when no ref was skipped leaves only the count line in the summary.
        If CountNoAddress = 0 Then Msg = ""

        ' Both summaries report Count against all picked rows, so skipped and failed refs show up
        ' as the gap. For example, 7 of 10 means three refs were not mailed.
        If blnEECancel Then
            MessageBox.Show("Canceled: Ref Password Emails." & vbCrLf & vbCrLf & Count.ToString & " of " & TblRefsSelect.Rows.Count.ToString & " Ref Passords were mailed." & vbCrLf & vbCrLf & Msg, "Email Ref Internet Passwords Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        MessageBox.Show("Completed: Ref Internet Passwords Emailed." & vbCrLf & vbCrLf & Count.ToString & " of " & TblRefsSelect.Rows.Count.ToString & " Ref Internet Passwords were mailed." & vbCrLf & vbCrLf & Msg, "Email Ref Internet Passwords Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' FileType "Calendar" routes each ref through CalFunction. Any other value mails a schedule
    ''' file, and "Text" can be embedded in the body instead of attached.
    ''' </summary>
    Public Sub EmailRefScheds(FileType As String)

        Dim Mail1 As MailMessage = Nothing
        Dim Attach1 As Attachment = Nothing
        Dim SmtpMail As New SmtpClient()
        Dim RefId As Integer
        Dim FName2 As String = ""
        Dim TblRefsSelect As DataTable
        Dim SmtpEleTab As clsETEleTab = Nothing
        Dim Count As Integer = 0
        Dim DR As DataRow
        Dim FilesFound As Boolean
        Dim DirLoc As String

        ' CalFunction reads SchedType, and only the value "Player" turns on its barSrReport
        ' option.
        SchedType = "Ref"
        blnEECancel = False
        ' If the options dialog is canceled, nothing runs and no summary is shown.
        Dim frm As New formRefSchedMailOptions With {.FileType = FileType}

        If frm.ShowDialog() <> DialogResult.Cancel Then

            ' Files are looked up in the ref export directory unless the default directory is
            ' switched off. In that case the user picks a folder, and an empty choice ends the
            ' routine.
            FileDirectory = Pref.RefExDir
            If Not Pref.bExportUseDefaultDir Then
                DirLoc = Pref.RefExDir
                Call GetDirLoc(DirLoc, "Directory Location of Ref Schedules.")
                If Len(DirLoc) = 0 Then Exit Sub
                FileDirectory = DirLoc
            End If

            ' With item selection on, the user picks refs as in the password run. Otherwise every
            ' row of the rebuilt TblRefs is mailed.
            If Pref.bExportSelectItems Then
                frmAll2.TC.SelectedIndex = 0
                If frmAll2.TblRefs.Rows.Count < (XRefs.oItems.Count - 1) Then
                    If AskYesNoCancel("Currently a Subset of Refs are Displayed." & vbCrLf & vbCrLf & "Select from All Refs?", "Refs to Select from", Pref.bExportInform) Then frmAll2.ShowAllRefs()

                    If blnEECancel Then Exit Sub
                End If
                TblRefsSelect = EtSelectRefs(SmtpEleTab, "Refs to Email " & FileType & " File Schedules")
                If TblRefsSelect.Rows.Count = 0 Then Exit Sub
            Else
                frmAll2.InitAllTables()
                frmAll2.Show()
                TblRefsSelect = frmAll2.TblRefs
            End If

            frmAll2.TC.SelectedIndex = 5
            If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then ShowAllGames(True)

            If SetupGmailServer(SmtpMail, Mail1, False) Then

                For Each DR In TblRefsSelect.Rows

                    RefId = Convert.ToInt32(DR.Item(0))
                    XRefs.GetItem(RefId, R)

                    Try
                        Mail1 = New MailMessage()
                        If R.Email.Length = 0 Then
                            ' Here Cancel sets blnEECancel, so the run stops and the closing
                            ' message reads as canceled.
                            If MessageBox.Show(R.Text & " has no Email Address specified so this email will not be sent.", "Missing Email Address", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel Then blnEECancel = True
                            If blnEECancel Then Exit For
                            Continue For
                        End If

                        Mail1.To.Add(R.Email)
                        Mail1.From = New MailAddress(Pref.AssignersEmailAddr)
                        Mail1.Subject = DBPrefs.Sport & " Reffing Schedule for " & R.NameFL

                        ' The calendar path builds and sends its own mail through the calendar
                        ' form, so Mail1 is not used there. Count is advanced through
                        ' CalFunction's ByRef counter.
                        If FileType = "Calendar" Then
                            CalFunction(2, Count, Pref.bExportInform)
                        Else
                            ' With always-write on, the ref's file is regenerated before its name
                            ' is resolved. A missing file lets the user locate it. Cancel leaves
                            ' the whole Sub, with no summary, and declining skips this ref.
                            If bAlwaysWriteSchedules Then AutoExportRefSched(R, FileType)
                            FName2 = RefSchedFileName(FileType, R, False) 'Returns name of File
                            If Not File.Exists(FName2) Then
                                FilesFound = AskFileName(FName2, "Reffing Schedule for " & R.NameFL, Pref.RefExDir, FileType)
                                If blnEECancel Then Exit Sub
                                If Not FilesFound Then Continue For
                            End If

                            Try
                                ' Text files can go inline under an HTML heading through
                                ' EmailTextCalEmbed when the embed preference is set. Every other
                                ' case attaches the file.
                                If Pref.bEmailTextEmbed And FileType = "Text" Then
                                    Mail1.Body = "<h1>" & DBPrefs.Sport & "  Reffing Schedule for " & R.NameFL & "</h1>"
                                    EmailTextCalEmbed(Mail1, FName2)
                                Else
                                    Mail1.Body = "In attached file please find " & DBPrefs.Sport & " Reffing Schedule for " & R.NameFL
                                    Attach1 = New Attachment(FName2)
                                    Mail1.Attachments.Add(Attach1)
                                End If

                                ' When bExportInform is on, each ref needs a confirmation. Count
                                ' rises only when Send actually runs.
                                If AskYesNoCancel("Mail " & FileType & " Reffing Schedule to: " & vbCrLf & vbCrLf & R.NameFL & vbCrLf & "Email Address: " & R.Email & "?", "Mail Schedule", Pref.bExportInform) Then
                                    Me.Cursor = Cursors.WaitCursor
                                    SmtpMail.Send(Mail1)
                                    Me.Cursor = Cursors.Default
                                    Count = Count + 1
                                    If Pref.bExportInform Then MessageBox.Show("Mail sent with " & FileType & "  Schedule to: " & vbCrLf & vbCrLf & R.NameFL & vbCrLf & "Email Address: " & R.Email, "Mail Sent.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If

                            Catch ex As Exception
                                Me.Cursor = Cursors.Default
                                ' Send errors are reported, but unlike the password run the loop
                                ' goes on to the next ref.
                                ShowEmailErrorMessage(1, ex)
                            Finally
                                ' Disposing the message in Finally also disposes its attachments,
                                ' which releases the schedule file before the next ref.
                                Mail1.Dispose()
                            End Try
                        End If

                        ' This check catches a cancel set by CalFunction or by a prompt inside the
                        ' file path.
                        If blnEECancel Then Exit For

                    Catch ex As Exception
                        ' Any other failure for this ref is shown, and the loop continues with the
                        ' next row.
                        MessageBox.Show(ex.Message, "Ref Schedule not emailed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Try

                Next

            End If

            If bAlwaysWriteSchedules Then ShowAllCmb(ddlGamesRef)
            frmMain.Cursor = Cursors.Default

            If blnEECancel Then
                MessageBox.Show("Canceled: Ref Schedules Emailed." & vbCrLf & vbCrLf & Count.ToString & " of " & TblRefsSelect.Rows.Count.ToString & " Ref Schedules were mailed.", "Email Ref Schedules Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Ref Schedules Emailed." & vbCrLf & vbCrLf & Count.ToString & " of " & TblRefsSelect.Rows.Count.ToString & " Ref Schedules were mailed.", "Email Ref Schedules Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub

    ''' <summary>
    ''' IFunction 1 exports, 2 emails and any other value prints; 4 is worded as email in the
    ''' no-games message. The global ICalType picks the ref (R), team (T) or site (Si) name to
    ''' export. ICnt is incremented for the caller. A cancel makes the function return True;
    ''' otherwise it returns barNoData.
    ''' </summary>
    Public Function CalFunction(ByVal IFunction As Integer, ByRef ICnt As Integer, ByVal bInform As Boolean) As Boolean

        Dim ReportExported As Boolean
        Dim FName As String = ""
        Dim strMsg As String = ""
        Dim barSrReport As Boolean = False
        Dim barNoData As Boolean = True

        ' Cal.bShowCal stays False while the calendar form is shown and its three drop-downs are
        ' reset to index 0. It is set back to True afterwards.
        Cal.bShowCal = False

        Cal.Showform()

        Cal.fCal.ddlGamesRef.SelectedIndex = 0
        Cal.fCal.ddlGamesTeam.SelectedIndex = 0
        Cal.fCal.ddlGamesSite.SelectedIndex = 0

        Cal.bShowCal = True
        ' bCalExported is cleared here so that WaitTilWritten only sees an export made after this
        ' call.
        bCalExported = False

        If SchedType = "Player" Then barSrReport = True

        ' A name counts as having games only if it is non-empty and listed in the matching
        ' calendar drop-down. Otherwise ReportExported stays False and the no-games branch runs.
        If ICalType = 1 Then    'True if Exporting Ref Calendars
            FName = R.Text
            If FName <> "" And Cal.fCal.ddlGamesRef.Items.Contains(FName) Then
                Cal.fCal.ExportCalIndiv(1, FName)
                ReportExported = True
            End If
        ElseIf ICalType = 2 Then    'True if Exporting Team 
            FName = T.Text
            If FName <> "" And Cal.fCal.ddlGamesTeam.Items.Contains(FName) Then
                Cal.fCal.ExportCalIndiv(2, FName)
                ReportExported = True
            End If
        ElseIf ICalType = 3 Then    'True if Exporting SchClub or Frn Sites
            FName = Si.GameSite
            If FName <> "" And Cal.fCal.ddlGamesSite.Items.Contains(FName) Then
                Cal.fCal.ExportCalIndiv(3, FName)
                ReportExported = True
            End If
        Else
            MessageBox.Show("Undefined Calendar mail Type.")
            CalFunction = False
            Exit Function
        End If

        If ReportExported Then

            ' For an export (IFunction 1), barNoData stays True, so each exported calendar adds
            ' one to ICnt.
            barNoData = True
            If IFunction = 1 Then
                Cal.fCal.ExportAllMonths(Pref.bExportAutoReplaceFiles, bInform, MessageBoxButtons.OKCancel)
            Else
                If IFunction = 2 Then
                    ' For email, the result of EmailAllMonths decides the count. If it returns
                    ' True, ICnt goes from, say, 3 to 4; if it returns False, ICnt stays at 3.
                    barNoData = Cal.fCal.EmailAllMonths(bInform, bInform, barSrReport)
                    If blnEECancel Then
                        CalFunction = True
                        Exit Function
                    End If
                Else
                    barNoData = Cal.fCal.PrintAllMonths()
                End If
            End If

            If barNoData Then ICnt = ICnt + 1
            If blnEECancel Then
                CalFunction = True
                Exit Function
            End If
        Else
            ' With no games, the calendar view is shown. Only when bInform is set is the user
            ' asked whether to go on, and No sets blnEECancel. ICnt is not touched in this branch.
            Cal.ShowCalHtml()
            If bInform Then
                strMsg = FName & " has no Games Scheduled and therefore will not be "
                If IFunction = 1 Then
                    strMsg = strMsg & "Exported."
                ElseIf IFunction = 2 Or IFunction = 4 Then
                    strMsg = strMsg & "Emailed."
                Else
                    strMsg = strMsg & "Printed."
                End If
                strMsg = strMsg & "  Continue?"
                If Not AskYesNoCancel(strMsg, FName & " has no Games Scheduled", bInform) Then blnEECancel = True
                If blnEECancel Then CalFunction = True : Exit Function
            End If
        End If
        ' On the no-games path barNoData keeps its initial True, so the function returns True even
        ' though nothing was sent.
        CalFunction = barNoData

    End Function

    ''' <summary>
    ''' Polls bCalExported up to four times, 500 ms apart, for at most about two seconds. It returns
    ''' True once the flag is set and False otherwise. It reuses the shared counter i.
    ''' </summary>
    Public Function WaitTilWritten() As Boolean
        i = 1
        Do While i <= 4
            Threading.Thread.Sleep(500)
            If bCalExported Then
                WaitTilWritten = True
                Exit Do
            End If
            i = i + 1
        Loop
    End Function


    Private Sub chkAvailableTime_CheckedChanged(sender As Object, e As EventArgs) Handles chkAvailableTime.CheckedChanged, chkShowImage.CheckedChanged
        ' ILoadedRefs = 1 guards against reloading the ref table while the form is still being set
        ' up.
        If ILoadedRefs = 1 Then LoadTableRefs()
    End Sub

    Private Sub dtStartTime_ValueChanged(sender As Object, e As EventArgs) Handles dtStartTime.ValueChanged
        ' The start time only affects the table when availability filtering is checked, so other
        ' changes are ignored.
        If ILoadedRefs = 1 And chkAvailableTime.Checked Then LoadTableRefs()
    End Sub

    Private Sub btnDeleteRefsAll_Click(sender As Object, e As EventArgs) Handles btnDeleteRefsAll.Click

        Dim DelMsg As String

        ' A filtered grid gets a warning that hidden refs will also be deleted along with all game
        ' assignments.
        If TblRefs.Rows.Count <> (XRefs.oItems.Count - 1) Then
            DelMsg = "Delete all Refs (Including Undisplayed Refs) (This will also delete all Game assignments)?"
        Else
            DelMsg = "Delete all Refs (and all Game assignments)?"
        End If

        If MessageBox.Show(DelMsg, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

        XRefs.DeleteAllItems()
        ' Setting all three changed flags makes the ref, game and assignment views reload from the
        ' now-empty data.
        blnRefsChanged = True
        blnGamesChanged = True
        blnAsssChanged = True
        InitItemsTables()
        MessageBox.Show("All Refs Deleted.", "Refs Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    'SchoolClub Page
    Public Sub LoadSelectorsSchClub()
        Try
            ' The arrays are indexed 1 to 3, pairing each drop-down with its column, and slot 0 is
            ' unused. Each query hands the shared chapter prefix, which ends in "and", to
            ' GetCmbWhr with that drop-down and column.
            NumCombos = 3
            ReDim ActualFldNames(NumCombos), ddlSelectDropDowns(NumCombos)
            ddlSelectDropDowns(1) = ddlSchClubsSchoolType
            ddlSelectDropDowns(2) = ddlSchClubsState
            ddlSelectDropDowns(3) = ddlSchClubsCity
            ActualFldNames(1) = "SchClubType"
            ActualFldNames(2) = "State"
            ActualFldNames(3) = "City"

            Frm = " From RS_SchClubs "
            Whr = " Chp_ID=" & Chp_ID.ToString & " and "
            ' ILoadedSchClub stays 0 while the drop-downs are filled so their change handlers do
            ' not reload the table mid-fill. If an exception occurs it stays 0, and those handlers
            ' stop reloading.
            ILoadedSchClub = 0

            Sql = "Select Distinct SchClubType " & Frm & GetCmbWhr(ddlSchClubsSchoolType, ActualFldNames(1), Whr)
            LoadCombo(ddlSchClubsSchoolType, Sql, "SchClubType", 1)

            Sql = "Select Distinct State " & Frm & GetCmbWhr(ddlSchClubsState, ActualFldNames(2), Whr)
            LoadCombo(ddlSchClubsState, Sql, "State", 1)

            Sql = "Select Distinct City " & Frm & GetCmbWhr(ddlSchClubsCity, ActualFldNames(3), Whr)
            LoadCombo(ddlSchClubsCity, Sql, "City", 1)

            ILoadedSchClub = 1
        Catch ex4 As Exception
            MessageBox.Show("LoadSelectors SchClub Exception: " & ex4.Message)
        End Try
    End Sub

    Private Sub LoadTableSchClub()

        Dim strSchoolClub As String

        Try
            strSchoolClub = DBPrefs.strOrgType

            ' Column aliases taken from DBPrefs.strOrgType make the grid headers follow the
            ' configured organization type.
            Sel = "Select SchCLub_ID, DID as OID, SchClubName as " & strSchoolClub & ", StreetAddr, City, State, Zip, Phone, ADFirstName, ADLastname, ADPhone, ADCellPhone, Email, SchClubType as " & strSchoolClub & "_Type "
            Frm = "from RS_SchClubs "
            ' The record with ID 0 is always excluded. Each drop-down showing "ALL" adds no
            ' filter, and quotes in the other values are doubled for the SQL literal.
            Whr = "Where SchClub_ID <> 0 "

            If ddlSchClubsSchoolType.Text <> "ALL" Then
                Whr &= " And SchClubType='" & Replace(ddlSchClubsSchoolType.Text, "'", "''") & "' "
            End If

            If ddlSchClubsState.Text <> "ALL" Then
                Whr &= " and State='" & Replace(ddlSchClubsState.Text, "'", "''") & "' "
            End If

            If ddlSchClubsCity.Text <> "ALL" Then
                Whr &= " and City='" & Replace(ddlSchClubsCity.Text, "'", "''") & "' "
            End If

            ' An empty sort key falls back to the name column. The displayed alias OID is mapped
            ' back to the DID column before it is used in ORDER BY.
            If strSortKeySchClubs.Length = 0 Then strSortKeySchClubs = "SchClubName"

            Whr &= " and Chp_ID=" & Chp_ID.ToString
            If strSortKeySchClubs = "OID" Then strSortKeySchClubs = "DID"
            Ord = " Order by " & strSortKeySchClubs & strSortDirSchClubs

            Sql = Sel & Frm & Whr
            ' ORDER BY is added only when the key text appears in the select list, so an unknown
            ' key leaves the rows unsorted instead of breaking the query.
            If Sel.Contains(strSortKeySchClubs) Then Sql = Sql & Ord
            TblSchClub = Dbo.GetTab(Sql, "SchClubL1")
            DGSchClubs.DataSource = TblSchClub

            SetGridColors()

            ' The title shows displayed rows over the total school/club count minus one. For
            ' example, 12 shown of 31 items reads "12 / 30".
            lblSchClubsGridTitle.Text = DBPrefs.strOrgTypes & "  (" & TblSchClub.Rows.Count.ToString & " / " & (XSchClubs.oItems.Count - 1).ToString & ")"
            SchClubTab.Text = DBPrefs.strOrgTypes & "  (" & (XSchClubs.oItems.Count - 1).ToString & ")"
            grpSelSchClub.Text = "Display " & DBPrefs.strOrgTypes
            Label2.Text = DBPrefs.strOrgType & " Type"
            SchClubTab.ToolTipText = "List " & DBPrefs.strOrgTypes
            DGSchClubs.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGSchClubs.AutoResizeColumns()
            If DGSchClubs.RowCount > 0 Then DGSchClubs.Rows.Item(0).Selected = True

            ' The internal ID column is shown only for admins, and the OID column only when the ID
            ' preference is on.
            DGSchClubs.Columns("SchClub_ID").Visible = bAdminShowActualIDs
            DGSchClubs.Columns("OID").Visible = DBPrefs.bShowIDs

        Catch ex4 As Exception
            ' On failure the sort key is cleared, so the next load falls back to sorting by name.
            strSortKeySchClubs = ""
            MessageBox.Show("AllList LoadTableSchClubs Problem: " & ex4.Message)
        End Try

        DGSchClubs.RowHeadersVisible = True
        ' The selectors are refilled after every table load, and the ILoadedSchClub guard inside
        ' that refill keeps this from re-entering the table load.
        LoadSelectorsSchClub()

    End Sub

    Public Sub initSchClubs()
        ' The tab reloads only when marked changed, and the flag is cleared either way.
        If blnSchClubsChanged = True Then
            LoadSelectorsSchClub()
            LoadTableSchClub()
        End If
        blnSchClubsChanged = False
    End Sub

    Private Sub cmbStateTeams_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlSchClubsState.SelectedIndexChanged
        If ILoadedSchClub = 1 Then LoadTableSchClub()
    End Sub

    Private Sub DGSchClubs_Click(sender As Object, e As EventArgs) Handles DGSchClubs.Click
        ' GetIDNo stores the selected row's ID in IDNoSchClub, which the display and delete
        ' buttons read.
        GetIDNo(DGSchClubs, IDNoSchClub)
    End Sub

    Private Sub DGSchClubs_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGSchClubs.CurrentCellChanged
        GetIDNo(DGSchClubs, IDNoSchClub)
    End Sub

    Private Sub btnDisplaySchClub_Click(sender As Object, e As EventArgs) Handles btnDisplaySchClub.Click, DGSchClubs.DoubleClick
        Dim sch As New clsSchClub 'displays a school in edit mode

        GetIDNo(DGSchClubs, IDNoSchClub)
        ' An ID of 0 means no row is selected, so no edit window opens. The tables are refreshed
        ' either way.
        If IDNoSchClub <> 0 Then
            sch.ItemID = IDNoSchClub
            sch.Show(sch.ItemID)
        End If
        InitTables()
    End Sub

    Private Sub btnDeleteSchClub_Click(sender As Object, e As EventArgs) Handles btnDeleteSchClub.Click
        Dim Sch As New clsSchClub

        GetIDNo(DGSchClubs, IDNoSchClub)
        ' GetSchClub must find the selected ID, and IsOkToRemoveFromDB(True) must allow the
        ' removal. The teams tab is refreshed too, since it is flagged changed along with
        ' school/clubs.
        If Not GetSchClub(IDNoSchClub, Sch) Then MessageBox.Show("No " & DBPrefs.strOrgType & " is currently selected.", "No " & DBPrefs.strOrgType & " selected.", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub

        If Sch.IsOkToRemoveFromDB(True) Then
            XSchClubs.Remove(IDNoSchClub)
            blnSchClubsChanged = True
            blnTeamsChanged = True
            initSchClubs()
            initTeams()
        End If
    End Sub

    Private Sub btnAddSchClub_Click(sender As Object, e As EventArgs) Handles btnAddSchClub.Click
        Dim Lch As New clsSchClub
        ' ItemID 0 opens the edit window for a new school/club rather than an existing one.
        Lch.ItemID = 0
        Lch.Show(Lch.ItemID)
        Call InitTables()
    End Sub

    Private Sub cmbCitySchClub_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlSchClubsCity.SelectedIndexChanged
        If ILoadedSchClub = 1 Then LoadTableSchClub()
    End Sub

    Private Sub cmbSchoolType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlSchClubsSchoolType.SelectedIndexChanged
        If ILoadedSchClub = 1 Then LoadTableSchClub()
    End Sub

    Private Sub ScreenSetupSchClub()
        ' The selector group sits at the top, the grid fills the middle, and the button group is
        ' centered below it. With an 800-pixel page and a 300-pixel button group, the group's left
        ' edge is (800 - 300) \ 2 = 250.
        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height
        grpSelSchClub.Left = 0
        grpSelSchClub.Top = 0
        grpSelSchClub.Width = IWidth
        DGSchClubs.Left = 0
        DGSchClubs.Top = grpSelSchClub.Top + grpSelSchClub.Height
        DGSchClubs.Width = IWidth
        DGSchClubs.Height = IHeight - (DGSchClubs.Top + grpBtnSchClub.Height + 0)
        grpBtnSchClub.Left = (IWidth - grpBtnSchClub.Width) \ 2
        grpBtnSchClub.Top = DGSchClubs.Top + DGSchClubs.Height + 0
    End Sub

    Private Sub SchClubTab_Click(sender As Object, e As EventArgs) Handles SchClubTab.Click
        initSchClubs()
    End Sub

    Private Sub btnShowAllSch_Click(sender As Object, e As EventArgs) Handles btnShowAllSch.Click
        ShowAllSchClub()
    End Sub

    Public Sub ShowAllSchClub()
        Cursor.Current = Cursors.WaitCursor
        ' Each index change can fire its handler, and once ILoadedSchClub is 1 each one reloads
        ' the table before the final reload.
        ddlSchClubsSchoolType.SelectedIndex = 0
        ddlSchClubsState.SelectedIndex = 0
        ddlSchClubsCity.SelectedIndex = 0
        If ILoadedSchClub = 1 Then LoadTableSchClub()
        Cursor.Current = Cursors.Default
    End Sub

End Class
