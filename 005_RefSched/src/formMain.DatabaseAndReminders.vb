Partial Public Class formMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After a bulk change (chapter cleared or imported, quick adds, preferences that change the
    ''' lists or grids): reloads every item collection from the open database, as OpenDatabase does,
    ''' and rebuilds the list window's grids. bShowStats shows the chapter summary afterwards, as
    ''' OpenDatabase(bShowStats) does.
    ''' </summary>
    Public Sub RefreshFrmAll2(ByVal bShowStats As Boolean)
        If Not Dbo.bDBOpen Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            SetNSchClubsLeaguesUsed()
            ' Marks every list changed, reloads the X* collections, then the grids.
            frmAll2.InitAllItemsTables()
            XSites.ChkUniqueGameSiteNames()
            Me.Cursor = Cursors.Default
            If bShowStats Then ShowDBChapterStats()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new, empty Ref Scheduler database and opens it: an Access file chosen with the save
    ''' dialog, or a Sql Server database given in the Sql Server login. If the creation or the open
    ''' fails, the previous database is opened again.
    ''' </summary>
    Public Sub CreatNewDatabaseMain(ByVal bSqlServer As Boolean)
        Dim fSSLogin As formSSLogin
        Dim DBRes As Boolean

        Try
            If bSqlServer Then
                HoldPreviousDB()
                fSSLogin = New formSSLogin
                fSSLogin.Db = Dbo
                If fSSLogin.ShowDialog() <> DialogResult.OK Then Exit Sub
                Dbo.CloseDB()
                Dbo.bIsDbSqlServer = True
            Else
                SF1.InitialDirectory = Pref.DBDir
                SF1.FileName = ""
                SF1.Title = "Enter the new Access Database to Create."
                SF1.DefaultExt = "mdb"
                SF1.CheckFileExists = False
                SF1.OverwritePrompt = True
                SF1.Filter = "*.mdb|*.mdb|*.*|*.*"
                SF1.FilterIndex = 1
                If SF1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

                If Dbo.bDBOpen And Not Dbo.bIsDbSqlServer And SF1.FileName.ToLower = Dbo.DbName.ToLower Then
                    MessageBox.Show("That is the database that is currently open." & vbNewLine & vbNewLine &
                                    "A different Filename is needed.", "Database is Currently Open", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                HoldPreviousDB()
                ' The save dialog has already asked whether to replace it; a new database file
                ' cannot be created over an existing one.
                If IO.File.Exists(SF1.FileName) Then IO.File.Delete(SF1.FileName)
                Dbo.CloseDB()
                Dbo.bIsDbSqlServer = False
                Dbo.DbName = SF1.FileName
            End If

            Me.Cursor = Cursors.WaitCursor
            ' For Sql Server this creates the database, or adds the tables to an existing empty
            ' one (NRSTablesExisting); for Access it creates the file.
            DBRes = Dbo.CreateDatabase(True)
            Me.Cursor = Cursors.Default
            Dbo.CloseDB()
            If DBRes Then DBRes = OpenDatabase(True)

            ShowOpenedDatabase(DBRes)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Problem creating the new Database." & vbCrLf & vbCrLf & ex.Message, "Create New Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' After a database is opened or created: its lists are shown, or, when it did not open,
    ''' the held previous database is opened again (with none held, none is open).
    ''' </summary>
    Private Sub ShowOpenedDatabase(ByVal DBRes As Boolean)
        If DBRes Then
            frmAll2.InitAllTables()
            frmAll2.Show()
        Else
            Dbo.CloseDB()
            If DboHold.bDBOpen Then
                ReOpenPreviousDB()
            Else
                LabelDatabase()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Subject of the automatic game emails to refs (EmailRefGame, G is the game): 1 = ref assigned
    ''' or game added, 2 = game details changed, 3 = ref taken off the game, 4 = reminder.
    ''' </summary>
    Function EmailSubject(ByVal IEmailType As Integer) As String
        Dim strType As String
        Select Case IEmailType
            Case 1 : strType = "Assignment"
            Case 2 : strType = "Game Change"
            Case 3 : strType = "Unassignment"
            Case 4 : strType = "Reminder"
            Case Else : strType = ""
        End Select
        Return DBPrefs.Sport & " Reffing " & strType & ": " & G.Text
    End Function

    ''' <summary>
    ''' Html body of the automatic game emails (types as in EmailSubject), built like
    ''' formRefGameEmail's: who it is for, the game with its site link, then what happened.
    ''' </summary>
    Function EmailBody(ByVal RefsToMail As Collection, ByVal IEmailType As Integer) As String
        Dim strBody As String
        Dim MailRef As clsRef = Nothing

        If RefsToMail.Count = 1 Then
            MailRef = RefsToMail.Item(1)
            strBody = "Attention Ref: " & MailRef.Text & "<br /><br />"
        Else
            strBody = "Attention Refs: <br />"
            For Each Ref As clsRef In RefsToMail
                strBody = strBody & Ref.Text & "<br />"
            Next
            strBody = strBody & "<br />"
        End If
        strBody = strBody & "For the following Game: <br /><br />" & EmailGameDesc(G, RefsToMail.Count, MailRef)

        Select Case IEmailType
            Case 1
                strBody = strBody & "You have been Assigned to Ref this Game.<br /><br />Please Confirm.<br /><br />"
            Case 2
                strBody = strBody & "Please note: The Game Details have Changed.<br /><br />"
            Case 3
                strBody = strBody & "Please note: You are no longer Assigned to Ref this Game.<br /><br />"
            Case 4
                strBody = strBody & "Reminder: You are Assigned to Ref this Game.<br /><br />"
        End Select
        Return strBody & "Thanks,"
    End Function

    ''' <summary>
    ''' Sends the game reminder emails: when the chapter preference says so (and email is set up),
    ''' or when asked for by hand (bSendReminderEmailForce). Every assignment with a ref whose game
    ''' starts within DBPrefs.IReminderDays days and whose reminder is not yet sent gets one email
    ''' to its ref, and is then marked ReminderSent. The assigner is told per the preferences.
    ''' </summary>
    Public Sub ChkAndSendReminderEmail()
        Dim A As clsAss
        Dim Ref As clsRef = Nothing
        Dim SmtpMail As New System.Net.Mail.SmtpClient
        Dim ERMsg As System.Net.Mail.MailMessage = Nothing
        Dim RefsToMail As New Collection
        Dim dtEnd As Date = Now.AddDays(DBPrefs.IReminderDays)
        Dim NSent As Integer = 0
        Dim strSent As String = ""

        Try
            If Not Dbo.bDBOpen Then Exit Sub
            If Not bSendReminderEmailForce Then
                If Not DBPrefs.bSendReminderEmail Or DBPrefs.bAutoEmailsOff Or Pref.bAutoEmailAllOff Then Exit Sub
            End If
            If Not IsGmailSet(False, False) Then Exit Sub
            If bNoWrite Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            For Each de As DictionaryEntry In XAsss.oItems
                A = CType(de.Value, clsAss)
                If A.ItemID = 0 Or A.Ref_ID = 0 Or A.RemdRef Or A.G Is Nothing Then Continue For
                If A.G.GameDate < Now Or A.G.GameDate > dtEnd Then Continue For
                If Not XRefs.GetItem(A.Ref_ID, Ref) Then Continue For
                If Ref.Email.Trim.Length = 0 Then Continue For

                If Not SetupGmailServer(SmtpMail, ERMsg, False) Then Exit For
                G = A.G
                RefsToMail.Clear()
                RefsToMail.Add(Ref)
                ERMsg.To.Add(Ref.Email)
                ERMsg.Subject = EmailSubject(4)
                ERMsg.Body = EmailBody(RefsToMail, 4)
                ERMsg.IsBodyHtml = True
                Try
                    SmtpMail.Send(ERMsg)
                Catch Ex1 As Exception
                    Me.Cursor = Cursors.Default
                    ShowEmailErrorMessage(1, Ex1)
                    Exit For
                End Try

                A.RemdRef = True
                A.G.RemdRefs(A.Pos) = True
                A.SavetoDB()
                NSent += 1
                strSent = strSent & A.G.ShortText & ": " & Ref.Text & " (" & Ref.Email & ")" & vbNewLine
            Next
            Me.Cursor = Cursors.Default
            If NSent > 0 Then blnAsssChanged = True

            If NSent > 0 And (DBPrefs.bInformReminderEmail Or bSendReminderEmailForce) Then
                MessageBox.Show(NSent.ToString & " Game Reminder " & SingPlrl("Emails", NSent) & " sent to:" & vbNewLine & vbNewLine & strSent, "Reminder Emails Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf NSent = 0 And (DBPrefs.bInformReminderEmailEvenifNone Or bSendReminderEmailForce) Then
                MessageBox.Show("No Game Reminder Emails needed to be sent.", "Reminder Emails Checked", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Problem sending the Game Reminder Emails." & vbCrLf & vbCrLf & ex.Message, "Reminder Emails", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bSendReminderEmailForce = False
            If ERMsg IsNot Nothing Then ERMsg.Dispose()
            SmtpMail.Dispose()
        End Try
    End Sub

End Class
