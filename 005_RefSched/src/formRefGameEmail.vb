' Builds and sends email about one game to one or more refs, then reports through bEmailSent
' whether every send succeeded. The caller fills G and RefsToMail before showing the form, and
' Load shows either that single ref or a "Multiple" placeholder. Send passes either the whole
' collection or a one-ref collection per ref to EmailRefGame. EmailRefGame assembles the HTML
' message from EmailSubject, EmailBody and EmailGameDesc. The shared field R is reassigned by
' Load, Preview and the For Each loops, and EmailBody reads whichever ref it last held.
Imports System.Net.Mail

Public Class formRefGameEmail
    Public R As clsRef  'Ref to EMail
    Public G As clsGame ' Game
    Public RefsToMail As Collection 'refsTo email selected from here

    Private email As MailMessage 'Email MessageBeing Sent

    Public bEmailSent As Boolean = False 'will be set to True if email message sent

    ''' <summary>
    ''' R is set here only for a single ref, and the multiple-email choices are hidden because they
    ''' only matter with several recipients.
    ''' </summary>
    Private Sub formRefGameEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load Recipient Name and Email address
        If RefsToMail.Count = 1 Then
            R = RefsToMail.Item(1)
            lblRefName.Text = R.Text
            lblRefEmail.Text = R.Email
            gbEmailMult.Visible = False
        Else
            lblRefName.Text = "Multiple Refs"
            lblRefEmail.Text = "Multiple"
        End If
    End Sub

    Public Function EmailBody(ByVal bHtml As Boolean) As String
        'create email body from Game and selected options
        Dim strBody As String
        Dim MailRef As clsRef

        ' Individual mode addresses just R, which is the ref the surrounding loop last assigned.
        ' In Preview, R is the first ref.
        If (rbIndiv.Checked = True) Or (RefsToMail.Count = 1) Then
            strBody = "Attention Ref: " & R.Text & "<br /><br />"
        Else
            strBody = "Attention Refs: <br />"
            For Each MailRef In RefsToMail
                strBody = strBody & MailRef.Text & "<br />"
            Next
            strBody = strBody & "<br />"
        End If
        ' In individual mode NRefs is 1 whatever the collection size, so the directions link can
        ' start at that ref's address.
        strBody = strBody & "For the following Game: <br /><br />" & EmailGameDesc(G, bHtml, If(rbIndiv.Checked, 1, RefsToMail.Count), R)

        If rbGameRequest.Checked = True Then
            strBody = strBody & "Are you available to Ref this Game? <br /><br />Please Inform.<br /><br />Thanks,"
        ElseIf rbInformDateTime.Checked = True Then
            strBody = strBody & "Please note: The Game Date/Time has Changed."
        ElseIf rbInformLocation.Checked = True Then
            strBody = strBody & "Please note: The Game Location has Changed."
        ElseIf rbInformCancelation.Checked = True Then
            strBody = strBody & "Please note: The Game has been Canceled."
        ElseIf rbInformPostponement.Checked = True Then
            strBody = strBody & "Please note: The Game has been Postponed."
        End If

        ' The extra message is separated by a blank line unless the body already ends in a break.
        ' With no option checked, the HTML game description already ends in "<br />" and gets no
        ' extra break, while "Thanks," or a "Please note" line does get one.
        If txtAddMessage.Text.Length > 0 Then
            If Not strBody.EndsWith("<br />") Then
                strBody = strBody & "<br /><br />"
            End If
            strBody = strBody & txtAddMessage.Text
        End If

        Return strBody
    End Function

    Public Function EmailGameDesc(ByVal G As clsGame, ByVal bHtml As Boolean, ByVal NRefs As Integer, ByRef R As clsRef) As String
        'G = Game with info to email  
        'bHtml: True = html code, False = Text
        'NRefs = Number of Refs who are to receive Message - address only included if one
        'R: Ref - Used if NRefs = 1 and Ref's address <> ""
        'R could be nothing
        Dim strDesc, strGameLocation As String
        ' Starting from True, any of the following tests can turn the directions link off.
        Dim bGameAddress As Boolean = True

        If bHtml Then
            'html Code
            If NRefs > 1 Then bGameAddress = False
            ' Directions from the ref's address need HTML, at most one recipient, a ref that is
            ' present, a nonzero ID and a non-blank street address. Otherwise the link is a plain
            ' map search for the game site.
            If R Is Nothing Then
                bGameAddress = False
            ElseIf R.ID = 0 Or R.StreetAddr.Trim.Length = 0 Then
                bGameAddress = False
            End If
            If bGameAddress Then
                strGameLocation = "<b><a href='http://maps.google.com/maps?saddr=" & MapUrlPart(R.Address) & "&daddr=" & _
                                MapUrlPart(G.GameSiteAddress) & "' target='_Blank'>" & G.GameSiteAddress & "</a></b><br /><br />"
            Else
                strGameLocation = "<b><a href='http://maps.google.com?q=" & MapUrlPart(G.GameSiteAddress) & "' target='_Blank'>" & _
                G.GameSiteAddress & "</a></b><br /><br />"
            End If

            strDesc = G.ShortText & _
            "<br />Game Date: " & G.GameDate.ToShortDateString & _
            "<br />Game Time: " & G.GameDate.ToShortTimeString & _
            "<br />Game Site: " & G.GameSite & _
            "<br />Game Site Address: " & strGameLocation
        Else
            'plain text format
            strDesc = G.ShortText & vbCrLf & _
            "Game Date: " & G.GameDate.ToShortDateString & vbCrLf & _
            "Game Time: " & G.GameDate.ToShortTimeString & vbCrLf & _
            "Game Site: " & G.GameSite & vbCrLf & _
            "Game Site Address: " & G.GameSiteAddress & vbCrLf & vbCrLf
        End If

        Return strDesc
    End Function

    ''' <summary>
    ''' A Nothing address becomes an empty string. An apostrophe is forced to %27 so it cannot close
    ''' the single-quoted href.
    ''' </summary>
    Private Function MapUrlPart(ByVal s As String) As String
        Return Uri.EscapeDataString(If(s, "")).Replace("'", "%27")
    End Function

    Public Function EmailSubject() As String
        ' Example: a Sport preference of "Soccer" gives "Soccer Reffing: " followed by the game's
        ' text.
        Return DBPrefs.Sport & " Reffing: " & G.Text
    End Function

    Public Function EmailRefGame(ByVal RefsToEMailTo As Collection) As Boolean
        'Send eMail to Email Addr to invite request ref for given game
        'email proper recipients
        'return True if email sent
        'returns false if problems

        Dim smtpMail As New SmtpClient
        Dim strRefs As String = ""

        Try
            ' If setup returns False, nothing is sent and the function ends with the Boolean
            ' default, False.
            If SetupGmailServer(smtpMail, email, False) Then
                Me.Cursor = Cursors.WaitCursor
                ' This loop writes the class field R, so EmailBody afterwards sees the last ref in
                ' the collection.
                For Each R In RefsToEMailTo
                    email.To.Add(R.Email)
                    ' One recipient gives a name plus an address line in the confirmation. Several
                    ' recipients give one "Name (address)" line each.
                    If RefsToEMailTo.Count = 1 Then
                        strRefs = R.Text & vbCrLf & "Email Address: " & R.Email
                    Else
                        strRefs = strRefs & R.Text & " (" & R.Email & ")" & vbCrLf
                    End If
                Next
                email.Subject = EmailSubject()
                email.Body = EmailBody(True)
                email.IsBodyHtml = True

                Try
                    Me.Cursor = Cursors.WaitCursor
                    smtpMail.Send(email)
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Mail sent to: " & vbCrLf & vbCrLf & strRefs, "Mail Sent", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    ShowEmailErrorMessage(1, ex)
                    Return False
                End Try
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Email problem", "Problem sending email message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Finally
            ' Runs on every path, so both the message and the client are disposed after each
            ' attempt.
            If email IsNot Nothing Then email.Dispose()
            smtpMail.Dispose()
        End Try

    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim RefsToEmailTo As New Collection
        'send an email Or an email per ref selected
        If rbOneEmail.Checked Then
            'send a single email for all refs
            bEmailSent = EmailRefGame(RefsToMail)
        Else
            ' Each ref gets a separate send and the flag stays True only if all of them succeed.
            ' Example: with three refs and a failure on the second, all three are still tried and
            ' the flag ends up False.
            bEmailSent = True
            'need ot send an email for each ref
            For Each R In RefsToMail
                ' The same collection is cleared and refilled so each call sees exactly one ref.
                RefsToEmailTo.Clear()
                RefsToEmailTo.Add(R)
                If Not EmailRefGame(RefsToEmailTo) Then
                    bEmailSent = False
                End If
            Next
        End If

        ' OK is returned even when a send failed, so callers must check bEmailSent.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If RefsToMail.Count > 0 Then
            R = RefsToMail.Item(1)
            ' The body is built in text mode, but the headings still carry "<br />", which is
            ' turned into line breaks for the message box.
            MessageBox.Show(EmailBody(False).Replace("<br />", vbCrLf), EmailSubject(), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        ' Opens the help index at the "Emailing" keyword.
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Emailing")
    End Sub

End Class
