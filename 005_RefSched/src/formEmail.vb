' Lets the user pick referees, team coaches, school/club ADs and players through four select
' buttons, then sends one message with the typed subject and body to their addresses over an
' SmtpClient that clsGlobals.SetupGmailServer prepares. Each select handler runs a selection,
' clears and refills its own list with only the picked items that have an address, and reports
' those without one. SendEmail later reads the four lists, merges their addresses into email.To
' and sends. The shared clsGlobals.T, S and P, and this form's R, serve as loop and lookup
' variables, so their values change whenever selection or sending runs.
Imports System.Net.Mail
Imports ET

Public Class formEmail
    ''' <summary>
    ''' Overwritten by the ref selection handler and by the send loop, so it ends up holding the
    ''' last ref handled.
    ''' </summary>
    Public R As clsRef
    Public G As clsGame
    ''' <summary>
    ''' Filled by the four select handlers with clsRef, team, school/club and player objects that
    ''' have an address; SendEmail reads the address back from each object, not from the selection
    ''' table.
    ''' </summary>
    Public RefsToMail As New ArrayList
    Public TeamsToMail As New ArrayList
    Public SchClubsToMail As New ArrayList
    Public PlayersToMail As New ArrayList
    ''' <summary>
    ''' Never created here; SendEmail uses it right after SetupGmailServer, so it has to be set by
    ''' then.
    ''' </summary>
    Public email As System.Net.Mail.MailMessage
    ''' <summary>
    ''' Set as soon as Send is pressed, before it is known whether the mail went out.
    ''' </summary>
    Public bEmailSent As Boolean = False
    Public SelTableRs As DataTable
    Public SelTableTs As DataTable
    Public SelTableSs As DataTable
    Public SelTablePs As DataTable
    ''' <summary>
    ''' Passed unchanged to each clsGlobals.EtSelect* call; it starts as Nothing.
    ''' </summary>
    Public et As clsETEleTab = Nothing
    ''' <summary>
    ''' These four are scratch values that each select handler resets and reuses.
    ''' </summary>
    Public MessNoEmail As String = ""
    Public strTo As String = ""
    Public strEmailAddress As String = ""
    Public NCnt As Integer
    ''' <summary>
    ''' Caps how many names go into any recipient or no-address message before the rest collapse
    ''' into a "Plus N others..." line.
    ''' </summary>
    Dim NoRecipientsToList As Integer = 30

    Private Sub formEmail_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load
        btnSelectADs.Text = "Select " & clsGlobals.DBPrefs.strOrgType & " ADs to Receive Emails"
        lblNoADs.Text = "No. " & clsGlobals.DBPrefs.strOrgType & " ADs Selected"
        ' Centres the label: with a client width of 400 and a label 200 wide, Left becomes 100.
        lblNoADs.Left = (Me.ClientRectangle.Width - lblNoADs.Width) / 2

        ' The player button and its count label appear only when the player list preference is on.
        btnSelectPlayers.Visible = clsGlobals.DBPrefs.bShowPlayerList
        lblNoPlayers.Visible = clsGlobals.DBPrefs.bShowPlayerList
    End Sub

    ''' <summary>
    ''' Returns the text box contents as typed; bHtml does not change the result.
    ''' </summary>
    Function EmailBody(bHtml As Boolean) As String
        '*** Generate Body of Email
        Return txtAddMessage.Text
    End Function

    ''' <summary>
    ''' Returns True only after a successful Send; every early exit, and a False from
    ''' SetupGmailServer, leaves the result False.
    ''' </summary>
    Function SendEmail() As Boolean
        '*** This is the key code to Send Email ***
        Dim sClient As New SmtpClient()
        ' ND counts recipient entries that have an address and SM holds the names shown in the
        ' confirmation box.
        Dim ND As Integer = 0
        Dim SM As String = ""
        Try
            '* Check for No Subject or Message Body *
            If txtEmailSubject.Text.Trim.Length = 0 Then
                MessageBox.Show("No Subject has been entered.",
                                "No Subject Entered",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                SendEmail = False
                Exit Function
            End If
            If txtAddMessage.Text.Length = 0 Then
                MessageBox.Show("No Message has been entered.",
                                "No Message Entered",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                SendEmail = False
                Exit Function
            End If
            ' When this returns False, nothing is added or sent and no message is shown here.
            If clsGlobals.SetupGmailServer(sClient, email, False) Then
                '* Build New List of Recipients *
                ND = 0
                '**** Get Email addresses of Selected Refs from their Table and Add into Email Message ***
                For Each R In RefsToMail
                    ' Entries with a blank address are skipped and not counted.
                    If R.Email.Trim.Length > 0 Then
                        ' Skips an address already in To, so a person on several lists gets one
                        ' copy. ND still counts the repeat, so ND can exceed email.To.Count. A
                        ' malformed address makes the MailAddress constructor throw, which lands
                        ' in the outer Catch.
                        If Not email.To.Contains(New System.Net.Mail.MailAddress(R.Email)) Then
                            email.To.Add(R.Email)
                        End If
                        ND += 1
                        ' Only entries while ND is below 30 are named, so at most 29 names show in
                        ' the confirmation.
                        If ND < NoRecipientsToList Then
                            SM &= R.Text & " (" & R.Email & ")" & vbCrLf
                        End If
                    End If
                Next
                '* Build New List of Recipients *
                For Each clsGlobals.T In TeamsToMail
                    If clsGlobals.T.CoachEmail.Trim.Length > 0 Then
                        If Not email.To.Contains(New System.Net.Mail.MailAddress(clsGlobals.T.CoachEmail)) Then
                            email.To.Add(clsGlobals.T.CoachEmail)
                        End If
                        ND += 1
                        If ND < NoRecipientsToList Then
                            SM &= clsGlobals.T.Text & " (" & clsGlobals.T.CoachEmail & ")" & vbCrLf
                        End If
                    End If
                Next
                '* Build New List of Recipients *
                For Each clsGlobals.S In SchClubsToMail
                    If clsGlobals.S.Email.Trim.Length > 0 Then
                        If Not email.To.Contains(New System.Net.Mail.MailAddress(clsGlobals.S.Email)) Then
                            email.To.Add(clsGlobals.S.Email)
                        End If
                        ND += 1
                        If ND < NoRecipientsToList Then
                            SM &= clsGlobals.S.Text & " (" & clsGlobals.S.Email & ")" & vbCrLf
                        End If
                    End If
                Next
                '* Build New List of Recipients *
                For Each clsGlobals.P In PlayersToMail
                    If clsGlobals.P.Email.Trim.Length > 0 Then
                        If Not email.To.Contains(New System.Net.Mail.MailAddress(clsGlobals.P.Email)) Then
                            email.To.Add(clsGlobals.P.Email)
                        End If
                        ND += 1
                        If ND < NoRecipientsToList Then
                            SM &= clsGlobals.P.Text & " (" & clsGlobals.P.Email & ")" & vbCrLf
                        End If
                    End If
                Next
                '* Error Return When NO Recipients selected
                If email.To.Count = 0 Then
                    MessageBox.Show("No Recipients have been selected.  Select the people to receive the email " &
                                    "using the buttons at the top of the form.",
                                    "No Recipients Selected yet.",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    SendEmail = False
                    Exit Function
                End If
                '* Add Subject and Body to Message *
                email.Subject = txtEmailSubject.Text
                email.Body = EmailBody(True)
                '*** Show Recipients List if More Than Max to Show
                If ND >= NoRecipientsToList Then
                    ' Added once ND reaches 30. For example, 40 entries give "Plus
                    ' 11 others...".
                    SM &= vbCrLf & vbCrLf & "Plus " & (ND - NoRecipientsToList + 1) & " others..."
                End If
                '*** Send Email Message ***
                Try
                    ' The wait cursor is reset on both the success and failure paths, because Send
                    ' blocks the form.
                    Cursor = Cursors.WaitCursor
                    sClient.Send(email)
                    Cursor = Cursors.Default
                    MessageBox.Show("Mail sent to: " & vbCrLf &
                                    vbCrLf &
                                    SM, "Mail Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    SendEmail = True
                    Exit Function
                Catch ex As Exception
                    Cursor = Cursors.Default
                    clsGlobals.ShowEmailErrorMessage(1, ex)
                    SendEmail = False
                    Exit Function
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("Email problem",
                            "Problem sending email message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            SendEmail = False
        Finally
            ' Runs on every exit, including the Exit Function paths, so the client is always
            ' disposed.
            sClient.Dispose()
        End Try
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) _
        Handles btnCancel.Click
        ' Setting DialogResult before closing lets the caller tell cancel from a successful send.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) _
        Handles btnSend.Click
        Dim strEmail As Collection = New Collection
        ' The form closes with OK only when SendEmail succeeds; otherwise it stays open so the
        ' user can correct the subject, body or recipients.
        bEmailSent = True
        strEmail.Clear()
        If SendEmail() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) _
        Handles btnPreview.Click
        ' Shows the plain body with the subject as the box caption.
        MessageBox.Show(EmailBody(False),
                        txtEmailSubject.Text,
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) _
        Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        ' Opens the help file at the keyword index entry "Emailing".
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Emailing")
    End Sub

    Private Sub btnSelectRefs_Click(sender As Object, e As EventArgs) _
        Handles btnSelectRefs.Click
        '*** Select Ref
        Dim R1 As clsRef
        ' Treats the main grid as showing a subset when it has fewer rows than the ref
        ' collection's count minus one, and offers to show all refs before selecting.
        If clsGlobals.frmAll2.TblRefs.Rows.Count < clsGlobals.XRefs.oItems.Count - 1 Then
            If clsGlobals.AskYesNoCancel("Currently a Subset of Refs are Displayed." & vbCrLf & vbCrLf &
                                         "Select from All Refs?", "Refs to Select from", True) Then
                clsGlobals.frmAll2.ShowAllRefs()
            End If
            ' clsGlobals.blnEECancel is read after the prompt; when set, the handler exits and
            ' leaves the earlier selection and label untouched.
            If clsGlobals.blnEECancel Then GoTo FINISH
        End If
        SelTableRs = clsGlobals.EtSelectRefs(et, "Refs to Email ")
        MessNoEmail = "The Following Selected Refs have no Email Address:" & vbCrLf & vbCrLf
        NCnt = 0
        ' Clearing first means each new selection replaces the previous set of refs, not adds to
        ' it.
        RefsToMail.Clear()
        For Each row As DataRow In SelTableRs.Rows
            strEmailAddress = row("Email").ToString
            strTo = row("FirstName").ToString & " " & row("LastName").ToString
            ' R1 is filled by FindItemWithID and then copied into the form's R field.
            clsGlobals.XRefs.FindItemWithID(row("Ref_ID"), R1)
            R = R1
            '*** Add to List or Build Message about No Email Address
            If strEmailAddress.Trim.Length = 0 Then
                If NCnt < NoRecipientsToList Then MessNoEmail &= strTo & vbCrLf
                NCnt += 1
            Else
                RefsToMail.Add(R)
            End If
        Next
        If NCnt > 0 Then
            If NCnt > NoRecipientsToList Then MessNoEmail &= vbCrLf & vbCrLf & "Plus " & NCnt - NoRecipientsToList.ToString & " others..."
            ' Shows refs with an address over all selected: 50 rows with 35 blank gives "15/50".
            lblNoRefs.Text = "No. Refs w/EmailAddress Selected: " & SelTableRs.Rows.Count - NCnt.ToString() & "/" & SelTableRs.Rows.Count.ToString
            MessageBox.Show(MessNoEmail, "Refs with no Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            lblNoRefs.Text = "No. Refs  Selected: " & SelTableRs.Rows.Count.ToString()
        End If
        ' Re-centres the label because its width changes with the new text.
        lblNoRefs.Left = (Me.ClientRectangle.Width - lblNoRefs.Width) / 2
FINISH:
    End Sub

    Private Sub btnSelectCoaches_Click(sender As Object, e As EventArgs) _
        Handles btnSelectCoaches.Click
        ' Same subset test as for refs, against the team collection, using the main form's
        ' show-all-teams button.
        If clsGlobals.frmAll2.TblTeams.Rows.Count < clsGlobals.XTeams.oItems.Count - 1 Then
            If clsGlobals.AskYesNoCancel("Currently a Subset of Teams are Displayed." & vbCrLf & vbCrLf &
                                         "Select from All Teams?", "Teams to Select from", True) Then
                clsGlobals.frmAll2.btnShowAllTeams.PerformClick()
            End If
            If clsGlobals.blnEECancel Then GoTo FINISH
        End If
        ' Teams are selected through their coach columns, so a team is mailed only when its coach
        ' address is non-blank.
        SelTableTs = clsGlobals.EtSelectTeamCoaches(et, "Team Coaches to Email ")
        MessNoEmail = "The Following Selected Coaches have no Email Address:" & vbCrLf & vbCrLf
        NCnt = 0
        TeamsToMail.Clear()
        For Each row As DataRow In SelTableTs.Rows
            strEmailAddress = row("CoachEmail").ToString
            strTo = row("CoachFirstName").ToString & " " & row("CoachLastName").ToString
            ' The lookup writes into the shared clsGlobals.T, which is then added to the list or
            ' named in the no-address message.
            clsGlobals.XTeams.FindItemWithID(row("Team_ID"), clsGlobals.T)
            '*** Add to List or Build Message about No Email Address
            If strEmailAddress.Trim.Length = 0 Then
                ' Names the team as well as the coach, since one coach can appear for several
                ' teams.
                If NCnt < NoRecipientsToList Then MessNoEmail &= clsGlobals.T.Text & ", " & strTo & vbCrLf
                NCnt += 1
            Else
                TeamsToMail.Add(clsGlobals.T)
            End If
        Next
        If NCnt > 0 Then
            If NCnt > NoRecipientsToList Then MessNoEmail &= vbCrLf & vbCrLf & "Plus " & (NCnt - NoRecipientsToList).ToString & " others..."
            lblNoTeamCoaches.Text = "No. Team Coaches w/EmailAddress Selected: " & (SelTableTs.Rows.Count - NCnt).ToString() & "/" & SelTableTs.Rows.Count.ToString
            MessageBox.Show(MessNoEmail, "Team Coaches with no Email Address",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            lblNoTeamCoaches.Text = "No. Team Coaches Selected: " & SelTableTs.Rows.Count.ToString()
        End If
        lblNoTeamCoaches.Left = (Me.ClientRectangle.Width - lblNoTeamCoaches.Width) / 2
FINISH:
    End Sub

    Private Sub btnSelectADs_Click(sender As Object, e As EventArgs) _
        Handles btnSelectADs.Click
        ' Same subset test against the school/club collection; the prompt wording uses the
        ' organisation type from preferences.
        If clsGlobals.frmAll2.TblSchClub.Rows.Count < clsGlobals.XSchClubs.oItems.Count - 1 Then
            If clsGlobals.AskYesNoCancel("Currently a Subset of " & clsGlobals.DBPrefs.strOrgTypes & " are Displayed." & vbCrLf & vbCrLf &
                                         "Select from All School/Club/Groups?", clsGlobals.DBPrefs.strOrgTypes & "to Select from", True) Then
                clsGlobals.frmAll2.btnShowAllSch.PerformClick()
            End If
            If clsGlobals.blnEECancel Then GoTo FINISH
        End If
        SelTableSs = clsGlobals.EtSelectSchClubADs(et, "ADs to Email ")
        MessNoEmail = "The Following Selected ADs have no Email Address:" & vbCrLf & vbCrLf
        NCnt = 0
        SchClubsToMail.Clear()
        For Each row As DataRow In SelTableSs.Rows
            strEmailAddress = row("Email").ToString
            ' The lookup writes into the shared clsGlobals.S, which is then added to
            ' SchClubsToMail or named with its AD in the message.
            clsGlobals.XSchClubs.FindItemWithID(row("SchClub_ID"), clsGlobals.S)
            strTo = row("ADFirstName").ToString & " " & row("ADLastName").ToString
            '*** Add to List or Build Message about No Email Address
            If strEmailAddress.Trim.Length = 0 Then
                If NCnt < NoRecipientsToList Then MessNoEmail &= clsGlobals.S.Text & ", " & strTo & vbCrLf
                NCnt += 1
            Else
                SchClubsToMail.Add(clsGlobals.S)
            End If
        Next
        If NCnt > 0 Then
            ' As with coaches: with 40 blank rows, 30 are named and "Plus 10 others..." follows.
            If NCnt > NoRecipientsToList Then MessNoEmail &= vbCrLf & vbCrLf & "Plus " & (NCnt - NoRecipientsToList).ToString & " others..."
            lblNoADs.Text = "No. ADs w/EmailAddress Selected: " & (SelTableSs.Rows.Count - NCnt).ToString() & "/" & SelTableSs.Rows.Count.ToString
            MessageBox.Show(MessNoEmail, "ADs with no Email Address",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            lblNoADs.Text = "No. ADs Selected: " & SelTableSs.Rows.Count.ToString
        End If
        lblNoADs.Left = (Me.ClientRectangle.Width - lblNoADs.Width) / 2
FINISH:
    End Sub

    Private Sub btnSelectPlayers_Click(sender As Object, e As EventArgs) _
        Handles btnSelectPlayers.Click
        ' Same subset test against the player collection, using the main form's show-all-players
        ' button.
        If clsGlobals.frmAll2.TblPlayers.Rows.Count < clsGlobals.XPlayers.oItems.Count - 1 Then
            If clsGlobals.AskYesNoCancel("Currently a Subset of Players are Displayed." & vbCrLf & vbCrLf &
                                         "Select from All Players?", " Players to Select from", True) Then
                clsGlobals.frmAll2.btnShowAllPlayers.PerformClick()
            End If
            If clsGlobals.blnEECancel Then GoTo FINISH
        End If
        SelTablePs = clsGlobals.EtSelectPlayers(et, "Players to Email ")
        MessNoEmail = "The Following Selected Players have no Email Address:" & vbCrLf & vbCrLf
        NCnt = 0
        PlayersToMail.Clear()
        For Each row As DataRow In SelTablePs.Rows
            strEmailAddress = row("Email").ToString
            ' The lookup writes into the shared clsGlobals.P, which is then added to PlayersToMail
            ' or named in the message.
            clsGlobals.XPlayers.FindItemWithID(row("Player_ID"), clsGlobals.P)
            strTo = row("FirstName").ToString & " " & row("LastName").ToString
            '*** Add to List or Build Message about No Email Address
            If strEmailAddress.Trim.Length = 0 Then
                If NCnt < NoRecipientsToList Then MessNoEmail &= clsGlobals.P.Text & ", " & strTo & vbCrLf
                NCnt += 1
            Else
                PlayersToMail.Add(clsGlobals.P)
            End If
        Next
        ' The label shows a with-address ratio only when some picked players lack an address;
        ' otherwise it shows the plain count.
        If NCnt > 0 Then
            If NCnt > NoRecipientsToList Then MessNoEmail &= vbCrLf & vbCrLf & "Plus " & (NCnt - NoRecipientsToList).ToString & " others..."
            lblNoPlayers.Text = "No. Players w/EmailAddress Selected: " & (SelTablePs.Rows.Count - NCnt).ToString() & "/" & SelTablePs.Rows.Count.ToString
            MessageBox.Show(MessNoEmail, "Players with no Email Address",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            lblNoPlayers.Text = "No. Players Selected: " & SelTablePs.Rows.Count.ToString
        End If
        lblNoPlayers.Left = (Me.ClientRectangle.Width - lblNoPlayers.Width) / 2
FINISH:
    End Sub
End Class
