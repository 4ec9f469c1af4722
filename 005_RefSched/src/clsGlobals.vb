' Holds the application-wide shared state (the open database connection, in-memory collections,
' shared forms, preferences and column-selection arrays) and the helpers that act on it.
' OpenDatabase drives the main path: it opens Dbo, reads the chapter and preferences, then fills
' each collection in a fixed order. Import, clear and statistics routines work on that same open
' chapter. The Et* functions build a table, either from a form's table or from SQL built here, and
' hand it to a clsETEleTab for selection or export; the Block variants first preselect rows from
' an existing block table. Email, combo-loading, printing and parsing helpers read the shared
' Pref, DBPrefs and frmMain, and several lookups overwrite shared scratch fields as they run.
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports GenSubs
Imports RSCode
Imports RefSched.formGameAddEdit
Imports System.Net.Mail
Imports System.IO
Imports Microsoft.Win32
Public Class clsGlobals

    Public Shared bLimitedVersion As Boolean
    Public Shared bTest As Boolean
    Public Shared bAdmin As Boolean = True
    Public Shared bAdminShowActualIDs As Boolean = False
    Public Shared LimMaxChapters As Integer = 3

    ''' <summary>
    ''' Every query and collection load in this class goes through Dbo. DboHold only keeps a copy of
    ''' Dbo's connection settings, written by HoldPreviousDB, so that ReOpenPreviousDB can copy them
    ''' back.
    ''' </summary>
    Public Shared Dbo As New clsDbo
    Public Shared DboHold As New clsDbo
    ''' <summary>
    ''' LoadCombo reads through this shared reader. ShowDBChapterStats declares a local Dr of its
    ''' own, which hides this field inside that method.
    ''' </summary>
    Public Shared Dr As OleDb.OleDbDataReader
    Public Shared Dr2 As OleDb.OleDbDataReader
    ''' <summary>
    ''' GetTabVal overwrites this table with each query it runs, so it holds only the most recent
    ''' result.
    ''' </summary>
    Public Shared DT As DataTable
    Public Shared Drow As DataRow
    ''' <summary>
    ''' Shared scratch references. GetSchClub, GetGame, GetAss, GetSite, GetVideo and GetLeague
    ''' assign every item they visit to S, G, A, Si, V or L, and GetSrcDest loads a record into S.
    ''' Their contents therefore change as a side effect of those calls.
    ''' </summary>
    Public Shared R As clsRef
    Public Shared S As clsSchClub
    Public Shared L As clsLeague
    Public Shared T As clsTeam
    Public Shared Si As clsSite
    Public Shared G As clsGame
    Public Shared A As clsAss
    Public Shared P As clsPlayer
    Public Shared V As clsVideo

    ''' <summary>
    ''' Each collection is filled by its GetItemsFromDB during OpenDatabase and emptied by
    ''' ClearChapter. The lookup functions below scan their oItems entries.
    ''' </summary>
    Public Shared XRefs As New clsRefs
    Public Shared XSchClubs As New clsSchClubs
    Public Shared XLeagues As New clsLeagues
    Public Shared XTeams As New clsTeams
    Public Shared XSites As New clsSites
    Public Shared XGames As New clsGames
    Public Shared XAsss As New clsAsss
    Public Shared XPlayers As New clsPlayers
    Public Shared XVideos As New clsVideos

    ''' <summary>
    ''' Each form is created once, when the class is first used, and then reused. frmMain's cursor,
    ''' title, status bar, menu items and timer are all changed directly from this class.
    ''' </summary>
    Public Shared Splash As New formSplash
    Public Shared frmMain As New formMain
    Public Shared frmRef As New formRefAddEdit
    Public Shared frmSch As New formSchClubAddEdit
    Public Shared frmLeague As New formLeagueAddEdit
    Public Shared frmTeam As New formTeamAddEdit
    Public Shared frmSite As New formSiteAddEdit
    Public Shared frmGame As New formGameAddEdit
    Public Shared frmAss As New formAssAddEdit
    Public Shared frmAll2 As New formAllList
    Public Shared frmPlayer As New formPlayerAddEdit
    Public Shared frmVideo As New formVideoAddEdit

    ''' <summary>
    ''' The change flags all start True, so the first refresh after startup treats every list as
    ''' changed. FindAddRef sets blnRefsChanged after it adds a new ref.
    ''' </summary>
    Public Shared blnRefsChanged As Boolean = True
    Public Shared blnSchClubsChanged As Boolean = True
    Public Shared blnLeaguesChanged As Boolean = True
    Public Shared blnTeamsChanged As Boolean = True
    Public Shared blnSitesChanged As Boolean = True
    Public Shared blnGamesChanged As Boolean = True
    Public Shared blnAsssChanged As Boolean = True
    Public Shared blnPlayersChanged As Boolean = True
    Public Shared blnVideosChanged As Boolean = True

    Public Shared LastCount As Integer
    Public Shared blnEEAsk As Boolean = True
    Public Shared EEDel As Char = ","c
    ''' <summary>
    ''' GetExt treats the value 4 as HTML output (.html). Every other value, including the default
    ''' 1, gives .txt.
    ''' </summary>
    Public Shared ITextOutputType As Integer = 1    'csv
    Public Shared bTextOutputTypeBold As Boolean = False
    Public Shared LicensePerson As String = "Test Person"
    Public Shared bNotify As Boolean = True
    Public Shared Msg As String
    Public Shared GS As New GSubs
    Public Shared Pref As New clsPrefClass
    Public Shared DBPrefs As New clsDBPrefs
    Public Shared bAddChapterCode As Boolean = False
    Public Shared strDefTimeAvailable As String = "01:00 AM"
    Public Shared strPasswordChk As String = "'&<>" & Chr(34) & "-"
    ''' <summary>
    ''' The help file name is resolved in the folder the executable was started from.
    ''' </summary>
    Public Shared HelpFile As String = Application.StartupPath & "\" & "RefSchedHelp.chm"

    ''' <summary>
    ''' wbDocLoaded switches PSD's printer settings to landscape before a web page is printed, so
    ''' this shared dialog carries that setting afterwards.
    ''' </summary>
    Public Shared PSD As New PageSetupDialog()
    Public Shared PSDPageSettings As New Printing.PageSettings()
    Public Shared PSDPrinterSettings As New Printing.PrinterSettings()

    ''' <summary>
    ''' When this is True, NoWrite shows a notice and returns True; it is False by default.
    ''' </summary>
    Public Shared bNoWrite As Boolean = False
    Public Shared bAlwaysWriteSchedules As Boolean = True
    Public Shared bTextFilesAsHtml As Boolean = True
    Public Shared Cal As New clsCalendar
    ''' <summary>
    ''' Holds the current chapter. Every chapter-scoped query here appends Chp_ID to its WHERE
    ''' clause, and SetNSchClubsLeaguesUsed does nothing while it is 0.
    ''' </summary>
    Public Shared Chp_ID As Integer = 1
    Public Shared Chapter_Code As String = ""
    ''' <summary>
    ''' Chapter_Code2, Dbo2 and Chp_ID2 describe the database being imported from. Dbo2 has no
    ''' instance until one is assigned, and OpenDb2GetChp_ID2 relies on that having been done.
    ''' </summary>
    Public Shared Chapter_Code2 As String = ""
    Public Shared DB2ChpConstraint As String = ""
    Public Shared ImportFileName As String = ""
    Public Shared Dbo2 As clsDbo
    Public Shared Chp_ID2 As Integer
    Public Shared bFirstGameShow As Boolean = True
    Public Shared bResetSelections As Boolean = False
    Public Shared curGameDateSel As String = ""

    Public Shared TextOutFileName As String = ""
    Public Shared bDoImport As Boolean = False
    Public Shared bImportAll As Boolean = False
    Public Shared dtFeesDueDate As Date

    Public Shared bCalExported As Boolean = False
    ''' <summary>
    ''' These counts are passed into every Dbo.SqlTeamName call that builds team-name expressions in
    ''' the assignment queries. SetNSchClubsLeaguesUsed refreshes them whenever a database is
    ''' opened.
    ''' </summary>
    Public Shared NSchClubsUsed As Integer = 0
    Public Shared NLeaguesUsed As Integer = 0
    ' 1.61 Added. 
    Public Const MaxRefs As Integer = 6
    Public Const br As String = vbCrLf   'Line break in message texts
    ''' <summary>
    ''' In SetFullGameSchedSelectFields, ref column k sits at BaseGameColumns + k. For example, Ref1
    ''' is column 13 and Ref3 is column 15.
    ''' </summary>
    Public Const BaseGameColumns = 12 'How far before ref columns. Like DID
    Public Const lMaxFileSize As Integer = 200000

    ''' <summary>
    ''' GetSrcDest reads this value to pick the distance source: "Ref" takes a ref's address, "Team"
    ''' takes the address of the team's organisation, and any other value gives no source.
    ''' </summary>
    Public Shared SchedType As String
    Public Shared ColNames() As String
    Public Shared ColNamesSel() As String
    Public Shared ColTitsSel() As String
    Public Shared IColLoc() As Integer
    Public Shared IColWid() As Integer
    Public Shared gClosing As Boolean
    Public Shared CPO As String
    Public Shared First_Name As String
    Public Shared Last_Name As String
    Public Shared ILoaded As Integer
    Public Shared tmp As String

    Public Shared AvlLeagues() As String = {
                                            "Boys Ele", "Boys JH", "Boys JV", "Boys Var",
                                            "Girls Ele", "Girls JH", "Girls JV", "Girls Var",
                                            "Team A", "Team B", "Team C",
                                          "U8 Boys", "U10 Boys", "U11 Boys", "U12 Boys", "U13 Boys", "U14 Boys", "U15 Boys", "U16 Boys", "U18 Boys",
                                          "U8 Girls", "U10 Girls", "U11 Girls", "U12 Girls", "U13 Girls", "U14 Girls", "U15 Girls", "U16 Girls", "U18 Girls",
                                          "CoEd", "Open",
                                          "Mens", "Mens Over 40", "Mens Over 50",
                                          "Womens", "Womens Over 40", "Womens Over 50"
                                            }
    Public Shared IRef_Current As Integer
    Public Shared ICalType As Integer
    ''' <summary>
    ''' Callers check this before writing or sending. A True result means the action is blocked, and
    ''' the user has already been told why.
    ''' </summary>
    Public Shared Function NoWrite() As Boolean
        If bNoWrite Then
            MessageBox.Show("Writing to Databases, and Sending Emails are Disabled for Demo Databases.")
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Creates the SMTP client and an empty message through the ByRef parameters; both use the
    ''' assigner address and password from Pref and always enable SSL. It returns True once they are
    ''' built, and when bTest is set only after a test message to the sender's own address has gone
    ''' out. On every exit the wait cursor on frmMain is reset.
    ''' </summary>
    Public Shared Function SetupGmailServer(ByRef smtp As SmtpClient, ByRef email As MailMessage, bTest As Boolean) As Boolean
        ' Passing True makes IsGmailSet show its notice when settings are missing. It does not
        ' open the preferences dialog.
        If IsGmailSet(True, False) Then
            Try
                frmMain.Cursor = Cursors.WaitCursor
                smtp = New SmtpClient(Pref.EmailServer, Pref.intEmailPort)
                smtp.EnableSsl = True
                Dim credential As Net.NetworkCredential
                credential = New Net.NetworkCredential(Pref.AssignersEmailAddr, Pref.EmailPassword)
                smtp.Credentials = credential

                Try
                    email = New MailMessage()
                    email.From = New MailAddress(Pref.AssignersEmailAddr)
                    ' Only a test run sends anything here. Otherwise the caller receives a message
                    ' that has a From address but no recipients, subject or body.
                    If bTest Then
                        email.To.Add(email.From)
                        email.Subject = "Ref Scheduler Test Email"
                        email.Body = "Testing Ref Scheduler's ability to send emails thru this account."
                        smtp.Send(email)   'Test Email.
                    End If
                    frmMain.Cursor = Cursors.Default
                    Return True
                Catch ex As Exception
                    frmMain.Cursor = Cursors.Default
                    ' Code 4 covers failures while building the message or sending the test. Code
                    ' 3 in the outer handler covers failures while creating the client or its
                    ' credentials.
                    ShowEmailErrorMessage(4, ex)
                End Try

            Catch ex As Exception
                frmMain.Cursor = Cursors.Default
                ShowEmailErrorMessage(3, ex)
            End Try
        End If
        frmMain.Cursor = Cursors.Default
        Return False
    End Function
    ''' <summary>
    ''' Maps Inum 1 to 4 to a lead sentence, which also becomes the dialog caption. Any other number
    ''' leaves both empty, so the dialog shows only the common advice and the exception text.
    ''' </summary>
    Public Shared Sub ShowEmailErrorMessage(Inum As Integer, ex As Exception)
        Dim strExcp As String
        If Inum = 1 Then
            strExcp = "Problem sending email message."
        ElseIf Inum = 2 Then
            strExcp = "Problem sending email message or attaching database."
        ElseIf Inum = 3 Then
            strExcp = "Problem loggingin/connecting to Email."
        ElseIf Inum = 4 Then
            strExcp = "Problem creating new email message from email address: " & Pref.AssignersEmailAddr
        Else
            strExcp = ""
        End If
        MessageBox.Show(strExcp &
                    vbNewLine & vbNewLine &
                    "'Email Username' or 'Email Password' may not be correct." & vbNewLine & vbNewLine &
                "These must be entered in the 'Program Preferences' Menu." & vbNewLine &
                    "Also, the Email account must exist on either Gmail or the Host Server." & vbNewLine & vbNewLine &
                   "Problem message from the computer was:" & vbNewLine & vbNewLine & ex.Message, strExcp, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Writes the same description to both frmMain's title bar and the first status-bar panel. The
    ''' Sql Server form adds the server name, and both forms add the file name and the current
    ''' Chapter_Code.
    ''' </summary>
    Public Shared Sub LabelDatabase()
        If Not Dbo.bDBOpen Then
            frmMain.Text = "Ref Scheduler - Database: none"
            frmMain.stbMain.Panels(0).Text = "Database Currently Open: none"
            Exit Sub
        End If

        If Dbo.bIsDbSqlServer Then
            frmMain.Text = "Ref Scheduler - Sql Server - Server: " & Dbo.SSServer & "; Database: " & Dbo.FileName & "; Chapter: " & Chapter_Code
            frmMain.stbMain.Panels(0).Text = "Sql Server - Server: " & Dbo.SSServer & "; Database: " & Dbo.FileName & "; Chapter: " & Chapter_Code

        Else
            frmMain.Text = "Ref Scheduler - Access - Database: " & Dbo.FileName & "; Chapter: " & Chapter_Code
            frmMain.stbMain.Panels(0).Text = "Access - Database: " & Dbo.FileName & "; Chapter: " & Chapter_Code

        End If

    End Sub

    ''' <summary>
    ''' Copies only the open flag, the database type, the server, the database name and the two
    ''' connection strings. Nothing else on Dbo is saved.
    ''' </summary>
    Public Shared Sub HoldPreviousDB()
        DboHold.bDBOpen = Dbo.bDBOpen
        DboHold.bIsDbSqlServer = Dbo.bIsDbSqlServer
        DboHold.SSServer = Dbo.SSServer
        DboHold.DbName = Dbo.DbName
        DboHold.strCnn = Dbo.strCnn
        DboHold.strSSCnn = Dbo.strSSCnn
    End Sub
    ''' <summary>
    ''' Copies the saved settings back into Dbo and reopens without the statistics dialog, then
    ''' rebuilds and shows the list form. It returns False without trying when no database name was
    ''' saved. If the reopen fails or throws, it shows a message and ends the application with End.
    ''' </summary>
    Public Shared Function ReOpenPreviousDB() As Boolean
        Try
            Dbo.bDBOpen = False
            Dbo.bIsDbSqlServer = DboHold.bIsDbSqlServer
            Dbo.SSServer = DboHold.SSServer
            Dbo.DbName = DboHold.DbName
            Dbo.strCnn = DboHold.strCnn
            Dbo.strSSCnn = DboHold.strSSCnn
            If Dbo.DbName.Length > 0 Then
                If OpenDatabase(False) = True Then
                    frmAll2.InitAllTables()
                    frmAll2.Show()
                    Return True

                Else
                    MessageBox.Show("Could not reopen previous Database.", "Closing", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                End If
            Else

                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Problem reopening previous Database.", "Closing", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End Try

    End Function
    ''' <summary>
    ''' Order matters here. Dbo.Open must succeed first. Chp_ID and Chapter_Code are passed to
    ''' GetCurChp_IDFromDB before LabelDatabase, which displays Chapter_Code, and before
    ''' SetNSchClubsLeaguesUsed, which filters by Chp_ID. The chapter preferences are read next, and
    ''' only then are the collections loaded.
    ''' </summary>
    Public Shared Function OpenDatabase(bShowStats As Boolean) As Boolean
        Dim rc As Boolean
        rc = Dbo.Open()
        If Not rc Then
            OpenDatabase = False
            Exit Function
        End If
        frmMain.Cursor = Cursors.WaitCursor
        DBPrefs.GetCurChp_IDFromDB(Chp_ID, Chapter_Code)
        LabelDatabase()
        SetNSchClubsLeaguesUsed()
        ' The opened database's name, type and server are saved into the program preferences.
        ' Because the save happens before any collection loads, it stays in place even if a load
        ' below fails.
        Pref.DefDB = Dbo.DbName
        If Dbo.bIsDbSqlServer Then
            Pref.DefDBType = "SS"
            Pref.DefSSServer = Dbo.SSServer
        Else
            Pref.DefDBType = "Access"
        End If
        Pref.Write()

        ' The chapter preferences, such as organisation titles, show-ID and pay-format flags, are
        ' loaded before the collections. Table and title building reads them.
        DBPrefs.GetPrefFromDB(Dbo, Chp_ID, False)
        DBPrefs.SetupNewOrgTitles()


        ' The collections load in a fixed order: refs, organisations, leagues, teams, sites,
        ' games, assignments, players, videos. The first failure resets the cursor and returns
        ' False, and collections already loaded stay filled.
        If Not XRefs.GetItemsFromDB() Then
            frmMain.Cursor = Cursors.Default
            OpenDatabase = False
            Exit Function
        End If
        If Not XSchClubs.GetItemsFromDB() Then
            frmMain.Cursor = Cursors.Default
            OpenDatabase = False
            Exit Function
        End If

        If Not XLeagues.GetItemsFromDB() Then
            frmMain.Cursor = Cursors.Default
            OpenDatabase = False
            Exit Function
        End If

        If Not XTeams.GetItemsFromDB() Then
            frmMain.Cursor = Cursors.Default
            OpenDatabase = False
            Exit Function
        End If

        If Not XSites.GetItemsFromDB() Then
            frmMain.Cursor = Cursors.Default
            OpenDatabase = False
            Exit Function
        End If

        If Not XGames.GetItemsFromDB() Then
            frmMain.Cursor = Cursors.Default
            OpenDatabase = False
            Exit Function
        End If

        If Not XAsss.GetItemsFromDB() Then
            frmMain.Cursor = Cursors.Default
            OpenDatabase = False
            Exit Function
        End If

        If Not XPlayers.GetItemsFromDB() Then
            frmMain.Cursor = Cursors.Default
            OpenDatabase = False
            Exit Function
        End If

        If Not XVideos.GetItemsFromDB() Then
            frmMain.Cursor = Cursors.Default
            OpenDatabase = False
            Exit Function
        End If


        XSites.ChkUniqueGameSiteNames()
        ' This menu item is shown only when the open database is Access.
        frmMain.tsmiVELLENIX.Visible = Not Dbo.bIsDbSqlServer
        ' The reminder timer is switched on or off from the chapter preference only when email is
        ' configured. Otherwise its previous Enabled state is left alone.
        If IsGmailSet(False, False) = True Then
            frmMain.TmrReminderEmail.Enabled = DBPrefs.bSendReminderEmail
        End If


        frmMain.Cursor = Cursors.Default

        If bShowStats Then ShowDBChapterStats()
        OpenDatabase = True

    End Function
    ''' <summary>
    ''' Prepares Dbo2 as the import source and sets Chp_ID2 and Chapter_Code2 to the chapter to
    ''' import. It refuses when no target database is open, or when the import file name equals the
    ''' open database's name, compared ignoring case. It returns False on any refusal, cancel, empty
    ''' chapter table or exception.
    ''' </summary>
    Public Shared Function OpenDb2GetChp_ID2(ByRef tblChapterToImport As DataTable) As Boolean
        If Not Dbo.bDBOpen Then
            MessageBox.Show("No Database is currently open to import to.", "No Database is open.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False

        End If

        If ImportFileName.ToLower = Dbo.DbName.ToLower Then
            MessageBox.Show("That is the database that is currently open." & vbNewLine & vbNewLine &
                                "A different Filename is needed.", "Database is Currently Open", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If


        ' Only an Access source takes its database name from ImportFileName. A Sql Server source
        ' keeps whatever name Dbo2 already holds.
        If Not Dbo2.bIsDbSqlServer Then
            Dbo2.DbName = ImportFileName
        End If
        If Not Dbo2.Open() Then
            Return False
        End If
        ' The source uses the same date display format as the program preferences, so dates read
        ' from both databases are formatted alike.
        Dbo2.Display_mmddyy = Pref.Display_mmddyy_Date

        Try
            Sql = "Select * from RS_Chapters order by Chapter_Code Asc"
            tblChapterToImport = Dbo2.GetTab(Sql, "Chapters2")
            ' The import flags are reset to False here, together with bImportAll. The
            ' single-chapter branch below turns them back on; the branch where the user picks from
            ' several chapters leaves them False.
            bDoImport = False
            Dbo.bDoImport = bDoImport
            Dbo2.bDoImport = bDoImport
            bImportAll = False
            ' With more than one chapter, the user picks one in a dialog, and the table returned
            ' by that dialog replaces the full list. Cancelling the dialog returns False.
            If tblChapterToImport.Rows.Count > 1 Then

                Dim SelChapter As New formImportChapter(frmMain)
                SelChapter.tbl = tblChapterToImport
                SelChapter.Setup()
                If SelChapter.ShowDialog <> DialogResult.Cancel Then
                    tblChapterToImport = SelChapter.tbl
                Else
                    Return False
                End If
            ElseIf tblChapterToImport.Rows.Count = 1 Then
                ' With exactly one chapter, the import flags are set on the program, on Dbo and on
                ' Dbo2 together.
                bDoImport = True
                Dbo.bDoImport = bDoImport
                Dbo2.bDoImport = bDoImport
            Else
                MessageBox.Show("No Chapters in the Database.", "No Chapters")
                Return False
            End If

            ' The chapter is read from the first row: the picked chapter's, or the only one.
            Chp_ID2 = tblChapterToImport.Rows(0).Item("Chp_ID")
            Chapter_Code2 = tblChapterToImport.Rows(0).Item("Chapter_Code")
        Catch ex As Exception
            MessageBox.Show("Import_Access - problem getting Chapter Code to Import")
            Return False

        End Try


        Return True
    End Function
    ''' <summary>
    ''' Empties the current chapter: each collection, the chapter preferences, and the announcement
    ''' rows for Chp_ID. Games are removed before the teams and sites they join to, and teams before
    ''' the organisations they join to. Dbo.SetMaxDIDs is then called and the list form is
    ''' refreshed.
    ''' </summary>
    Public Shared Sub ClearChapter()
        XVideos.DeleteAllItems()
        XPlayers.DeleteAllItems()
        XGames.DeleteAllItems()
        XTeams.DeleteAllItems()
        XSites.DeleteAllItems()
        XLeagues.DeleteAllItems()
        XSchClubs.DeleteAllItems()
        XRefs.DeleteAllItems()
        DBPrefs.DeleteAllItems()
        Dbo.GenNonQuerySql("Delete from RS_Announcements Where Chp_ID=" & Chp_ID.ToString)
        Dbo.SetMaxDIDs()
        frmMain.RefreshFrmAll2(False)
    End Sub
    ''' <summary>
    ''' Builds one text summary of the open database and the current chapter and shows it in a
    ''' dialog.
    ''' </summary>
    Public Shared Sub ShowDBChapterStats()
        Dim NChapters As Integer
        Dim NAnnouncements As Integer
        Dim tbl As DataTable
        Dim strStats As String
        Dim Dr As OleDb.OleDbDataReader
        Dim strHoldLongestName As String = ""
        If Dbo.IsDBSqlServer Then
            strStats = "DBMS: Sql Server" & vbNewLine &
           "Server: " & Dbo.SSServer & vbNewLine
        Else
            strStats = "DBMS: Access" & vbNewLine

        End If

        ' If either count query fails, the error is ignored and the count stays 0. The dialog
        ' still appears.
        Try
            tbl = Dbo.GetTab("Select Count(*) from RS_Chapters ", "NChapters")
            NChapters = tbl.Rows(0).Item(0)
        Catch ex As Exception
        End Try
        Try
            Dr = Dbo.GenGetReader("Select count(*) from RS_Announcements Where Chp_ID=" & Dbo.Chp_ID.ToString)
            If Dr.HasRows Then
                Dr.Read()
                NAnnouncements = Dr.Item(0)
            End If
            Dr.Close()
            Dr.Dispose()

            ' Pads the organisation label to at least 10 characters so the tab stops line up. For
            ' example, a 5-character "Club:" gets 5 trailing spaces.
            strHoldLongestName = DBPrefs.strOrgTypes & ":"
            If strHoldLongestName.Length < 10 Then
                For i = 1 To (10 - strHoldLongestName.Length)
                    strHoldLongestName = strHoldLongestName & " "
                Next
            End If
        Catch ex As Exception
        End Try

        strStats = strStats & "Database: " & Dbo.DbName.Trim & vbNewLine &
            "Number of Chapters: " & NChapters.ToString & vbNewLine &
            "Current Chapter_Code: " & Chapter_Code & vbNewLine &
            "Database Version: " & Dbo.DBVersion.ToString & vbNewLine & vbNewLine &
            "Chapter_Code: " & Chapter_Code & vbNewLine &
            "Contains: " & vbNewLine & vbNewLine
        ' The collection counts are oItems.Count minus one. The announcement count comes directly
        ' from SQL and is not reduced.
        strStats = strStats & "Number of Refs: " & vbTab & vbTab & vbTab & XRefs.oItems.Count - 1 & vbNewLine &
            "Number of " & strHoldLongestName & vbTab & vbTab & XSchClubs.oItems.Count - 1 & vbNewLine &
            "Number of Leagues: " & vbTab & vbTab & XLeagues.oItems.Count - 1 & vbNewLine &
            "Number of Teams: " & vbTab & vbTab & vbTab & XTeams.oItems.Count - 1 & vbNewLine &
            "Number of Game Sites: " & vbTab & vbTab & XSites.oItems.Count - 1 & vbNewLine &
            "Number of Games: " & vbTab & vbTab & XGames.oItems.Count - 1 & vbNewLine &
            "Number of Assignments: " & vbTab & vbTab & XAsss.oItems.Count - 1 & vbNewLine &
            "Number of Players: " & vbTab & vbTab & XPlayers.oItems.Count - 1 & vbNewLine &
            "Number of Announcements: " & vbTab & NAnnouncements & vbNewLine &
            "Number of Videos: " & vbTab & vbTab & XVideos.oItems.Count - 1

        MessageBox.Show(strStats, "Opened Database Chapter Summary Status", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Public Shared blnEECancel As Boolean
    Public Shared NEECols As Integer
    Public Shared NEESel As Integer
    Public Shared IEESel() As Integer
    Public Shared IEESelF() As Integer
    Public Shared EECols() As String
    Public Shared i As Integer
    Public Shared EECat As String
    Public Shared Sql As String

    ''' <summary>
    ''' Sizes the 1-based column arrays to NColsGames and marks the default export columns: 1 to 5,
    ''' column 8, and one column per ref starting after BaseGameColumns. IEESelF(c) ends as 1 for
    ''' each chosen column c and 0 for the rest. For example, with DefMaxRefs = 2, NEESel is 8 and
    ''' the flags are set at 1, 2, 3, 4, 5, 8, 13 and 14.
    ''' </summary>
    Public Shared Sub SetFullGameSchedSelectFields(NColsGames As Integer)
        NEECols = NColsGames
        ReDim EECols(NEECols)
        ReDim IEESel(NEECols)
        ReDim IEESelF(NEECols)
        NEESel = 6 + DBPrefs.DefMaxRefs
        IEESel(1) = 1
        IEESel(2) = 2
        IEESel(3) = 3
        IEESel(4) = 4
        IEESel(5) = 5
        IEESel(6) = 8
        ' The loop writes up to column BaseGameColumns + DefMaxRefs, so NColsGames must be at
        ' least that large for the ReDim above to hold it. This loop and the ones below use the
        ' shared counter i.
        For i = 1 To DBPrefs.DefMaxRefs
            IEESel(6 + i) = BaseGameColumns + i
        Next

        For i = 1 To NEECols
            IEESelF(i) = 0
        Next
        For i = 1 To NEESel
            IEESelF(IEESel(i)) = 1
        Next
    End Sub
    ''' <summary>
    ''' XRefs.SetCols must run first, because it sets NImpCols, which sizes the arrays. The first
    ''' seven chosen columns are 22, 1, 2, 3, 19, 20 and 21, so NImpCols must be at least 22.
    ''' </summary>
    Public Shared Sub SetFullRefListSelectFields()
        XRefs.SetCols()
        NEECols = XRefs.NImpCols
        ReDim EECols(NEECols)
        ReDim IEESel(NEECols)
        ReDim IEESelF(NEECols)
        NEESel = 7
        IEESel(1) = 22
        IEESel(2) = 1
        IEESel(3) = 2
        IEESel(4) = 3
        IEESel(5) = 19
        IEESel(6) = 20
        IEESel(7) = 21
        IEESel(8) = 22

        For i = 1 To NEECols
            IEESelF(i) = 0
        Next
        For i = 1 To NEESel
            IEESelF(IEESel(i)) = 1
        Next
    End Sub
    ''' <summary>
    ''' Scans the organisation collection linearly and returns True on the first item whose ItemID
    ''' equals ID. An ID of 0 or below never matches. When nothing matches, the ByRef result is left
    ''' unchanged and the shared S is left holding the last item visited. Inside this method the
    ''' parameter named GS hides the shared GS field.
    ''' </summary>
    Public Shared Function GetSchClub(ID As Integer, ByRef GS As clsSchClub) As Boolean
        Dim Any As Boolean = False
        For Each de As DictionaryEntry In XSchClubs.oItems
            S = CType(de.Value, clsSchClub)
            If ID > 0 And S.ItemID = ID Then
                GS = S ' Copy the data into the D object
                Any = True
                Exit For ' exit the for loop
            End If
        Next
        Return Any
    End Function
    ''' <summary>
    ''' Delegates to the collection's own GetItem and passes its True or False result straight
    ''' through.
    ''' </summary>
    Public Shared Function GetTeam(ID As Integer, ByRef GT As clsTeam) As Boolean
        If XTeams.GetItem(ID, GT) Then
            Return True
        End If
        Return False

    End Function
    Public Shared Function GetPlayer(ID As Integer, ByRef GP As clsPlayer) As Boolean
        If XPlayers.GetItem(ID, GP) Then
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' Uses the same linear scan as GetSchClub, with the shared G as the loop variable. GetAss,
    ''' GetSite, GetVideo and GetLeague below follow the same pattern with A, Si, V and L.
    ''' </summary>
    Public Shared Function GetGame(ID As Integer, ByRef GG As clsGame) As Boolean
        Dim Any As Boolean = False
        For Each de As DictionaryEntry In XGames.oItems
            G = CType(de.Value, clsGame)
            If ID > 0 And G.ItemID = ID Then
                GG = G ' Copy the data into the D object
                Any = True
                Exit For ' exit the for loop
            End If
        Next
        Return Any
    End Function
    Public Shared Function GetAss(ID As Integer, ByRef AA As clsAss) As Boolean
        Dim Any As Boolean = False
        For Each de As DictionaryEntry In XAsss.oItems
            A = CType(de.Value, clsAss)
            If ID > 0 And A.ItemID = ID Then
                AA = A ' Copy the data into the D object
                Any = True
                Exit For ' exit the for loop
            End If
        Next
        Return Any
    End Function
    Public Shared Function GetSite(ID As Integer, ByRef SS As clsSite) As Boolean
        Dim Any As Boolean = False
        For Each de As DictionaryEntry In XSites.oItems
            Si = CType(de.Value, clsSite)
            If ID > 0 And Si.ItemID = ID Then
                SS = Si ' Copy the data into the D object
                Any = True
                Exit For ' exit the for loop
            End If
        Next
        Return Any
    End Function
    Public Shared Function GetVideo(ID As Integer, ByRef VV As clsVideo) As Boolean
        Dim Any As Boolean = False
        For Each de As DictionaryEntry In XVideos.oItems
            V = CType(de.Value, clsVideo)
            If ID > 0 And V.ItemID = ID Then
                VV = V ' Copy the data into the D object
                Any = True
                Exit For ' exit the for loop
            End If
        Next
        Return Any
    End Function
    Public Shared Function GetLeague(ID As Integer, ByRef LL As clsLeague) As Boolean
        Dim Any As Boolean = False
        For Each de As DictionaryEntry In XLeagues.oItems
            L = CType(de.Value, clsLeague)
            If ID > 0 And L.ItemID = ID Then
                LL = L ' Copy the data into the D object
                Any = True
                Exit For ' exit the for loop
            End If
        Next
        Return Any
    End Function

    ''' <summary>
    ''' Keeps two values under a per-user registry key: the install date ("Init") and a run counter
    ''' ("Runs"). Nothing is returned and nothing here compares them against a limit.
    ''' </summary>
    Public Shared Sub CheckTrialVersion()
        Dim Key As RegistryKey
        Dim initDate As DateTime = Now
        Dim Loads As Integer = 1
        Key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Sample Softworks\\Ref Scheduler", True)
        If Key Is Nothing Then
            ' On the first run the key is created with Init set to today and Runs set to 1. The
            ' read below then adds 1, so the first run finishes with Runs = 2.
            Key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Sample Softworks\\Ref Scheduler")
            Key.SetValue("Init", Now.ToShortDateString)
            Key.SetValue("Runs", 1)
        End If

        If Not Key Is Nothing Then
            ' Retrieving of values from registry    
            Dim strInitDate As String
            Try
                ' If either stored value cannot be converted, the run count restarts at 1 and the
                ' start date becomes now.
                Loads = CInt(Key.GetValue("Runs", 0)) + 1
                strInitDate = Key.GetValue("Init", Now.ToShortDateString)
                If Len(Trim(strInitDate)) > 0 Then
                    initDate = CDate(strInitDate)
                End If
            Catch
                Loads = 1
                initDate = Now
            End Try
            Dim DaysIn As Integer
            ' Init is rewritten only when it falls on today, so a first use on a later day keeps
            ' the original date. Runs is written on every call.
            DaysIn = DateDiff(DateInterval.Day, initDate, Now)

            Key.SetValue("Runs", Loads)
            If DaysIn = 0 Then
                Key.SetValue("Init", Now.ToShortDateString)
            End If

        End If
        Key.Close()
    End Sub

    ''' <summary>
    ''' Shows the chapter's teams from the list form's table in a selection table and returns the
    ''' rows the user picked. Three title columns (organisation, league, nickname) identify each
    ''' row. The organisation column is named after DBPrefs.strOrgType, so that column name changes
    ''' with the organisation type.
    ''' </summary>
    Shared Function EtSelectTeams(ByRef et As ET.clsETEleTab, Message1 As String, Heading1 As String) As DataTable
        Dim Tit(3) As String
        Const MaxFld As Integer = 5
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Dim IClnDsp(MaxFld + 1) As Integer
        Tit(1) = DBPrefs.strOrgType
        Tit(2) = "League"
        Tit(3) = "NickName"

        Fld(1) = DBPrefs.strOrgType
        Fld(2) = "League"
        Fld(3) = "AgeGroup"
        Fld(4) = "Class"
        Fld(5) = "NickName"


        Cursor.Current = Cursors.WaitCursor


        'Get Team table
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        ' The arguments passed are the open connection, the source table, the chapter, the
        ' heading, the key column "Team_ID", the number of title columns (3) and the 1-based title
        ' and field arrays.
        et.TabSetup(Dbo.cnn, frmAll2.TblTeams, Chp_ID.ToString, Heading1, "Team_ID", 3, Tit, MaxFld, Fld, IAtrWid, IColWid)


        Cursor.Current = Cursors.Default
        If Message1.Length > 0 Then
            MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The optional message is shown before Present. The selection is read only after Present
        ' returns.
        et.Present(1)
        Return et.GetSelectedTable(False)

    End Function
    ''' <summary>
    ''' Works like EtSelectTeams, but the existing blocks are preselected first. It returns Nothing
    ''' when the user cancels, so a caller can tell a cancel apart from an empty selection.
    ''' </summary>
    Shared Function EtBlockTeams(ByRef et As ET.clsETEleTab, Message1 As String, Heading1 As String, ByRef tblCurBlocks As DataTable, ByRef strIDFld As String) As DataTable
        Dim Tit(3) As String
        Const MaxFld As Integer = 5
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Dim IClnDsp(MaxFld + 1) As Integer
        Tit(1) = DBPrefs.strOrgType
        Tit(2) = "League"
        Tit(3) = "NickName"

        Fld(1) = DBPrefs.strOrgType
        Fld(2) = "League"
        Fld(3) = "AgeGroup"
        Fld(4) = "Class"
        Fld(5) = "NickName"


        Cursor.Current = Cursors.WaitCursor


        'Get Team table
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblTeams, Chp_ID.ToString, Heading1, "Team_ID", 3, Tit, MaxFld, Fld, IAtrWid, IColWid)
        AddCurSelects(et, tblCurBlocks, strIDFld)

        Cursor.Current = Cursors.Default
        If Message1.Length > 0 Then
            MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        et.Present(1)
        If et.ICancel = 0 Then
            Return et.GetSelectedTable(False)
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' For each row in tblCurBlocks, finds the first view row whose strIDFld value equals that
    ''' row's Block_DID and marks it with the next group number. A block with no matching row is
    ''' skipped and does not use up a number. For example, if DIDs 7 and 9 sit at view rows 4 and 0,
    ''' the calls are AddSel(5,1) and then AddSel(1,2).
    ''' </summary>
    Public Shared Sub AddCurSelects(ByRef et As ET.clsETEleTab, ByRef tblCurBlocks As DataTable, ByRef strIDFld As String)
        Dim IGrp As Integer = 0
        Dim IRow As Integer
        Dim ID_DID As Integer
        For Each blockRow As DataRow In tblCurBlocks.Rows
            ID_DID = blockRow.Item("Block_DID")
            For IRow = 0 To et.DT.Rows.Count - 1
                ' The loop bound comes from et.DT but the rows are read from et.DV, and the row
                ' passed to AddSel is 1-based.
                If et.DV(IRow).Row.Item(strIDFld) = ID_DID Then
                    IGrp = IGrp + 1
                    et.AddSel(IRow + 1, IGrp)
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shows the player table with last name and then first name as the two title columns. The
    ''' heading is always "Players", and the Titl argument is not passed on.
    ''' </summary>
    Public Shared Function EtSelectPlayers(ByRef et As ET.clsETEleTab, Titl As String) As DataTable
        Dim Tit(2) As String
        Const MaxFld As Integer = 6
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Tit(2) = "FirstName"
        Tit(1) = "LastName"

        Fld(1) = "League"
        Fld(2) = "Email"
        Fld(3) = "Class"
        ' TblPlayers names the org column after the org type (LoadTablePlayers).
        Fld(4) = DBPrefs.strOrgType
        Fld(5) = "NickName"
        Fld(6) = "Position"

        Cursor.Current = Cursors.WaitCursor


        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblPlayers, Chp_ID.ToString, "Players", "Player_ID", 2, Tit, MaxFld, Fld, IAtrWid, IColWid)

        Cursor.Current = Cursors.Default

        et.Present(1)
        Return et.GetSelectedTable(False)

    End Function
    ''' <summary>
    ''' Same pattern as EtSelectTeams, for sites. The two title columns are the organisation and the
    ''' site name, and "Site_ID" is the key column.
    ''' </summary>
    Shared Function EtSelectSites(ByRef et As ET.clsETEleTab, Message1 As String, Heading1 As String) As DataTable
        Dim Tit(2) As String
        Const MaxFld As Integer = 3
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Dim IClnDsp(MaxFld + 1) As Integer
        Tit(1) = DBPrefs.strOrgType
        Tit(2) = "GameSite"

        Fld(1) = DBPrefs.strOrgType
        Fld(2) = "GameSite"
        Fld(3) = "GameSiteAddress"
        Cursor.Current = Cursors.WaitCursor


        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblSites, Chp_ID.ToString, Heading1, "Site_ID", 2, Tit, MaxFld, Fld, IAtrWid, IColWid)

        Cursor.Current = Cursors.Default
        If Message1.Length > 0 Then
            MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        et.Present(1)
        Return et.GetSelectedTable(False)

    End Function

    ''' <summary>
    ''' Works like EtSelectSites with the current blocks preselected. It returns Nothing on cancel.
    ''' </summary>
    Shared Function EtBlockSites(ByRef et As ET.clsETEleTab, Message1 As String, Heading1 As String, ByRef tblCurBlocks As DataTable, ByRef strIDFld As String) As DataTable
        Dim Tit(2) As String
        Const MaxFld As Integer = 3
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Dim IClnDsp(MaxFld + 1) As Integer
        Tit(1) = DBPrefs.strOrgType
        Tit(2) = "GameSite"

        Fld(1) = DBPrefs.strOrgType
        Fld(2) = "GameSite"
        Fld(3) = "GameSiteAddress"
        Cursor.Current = Cursors.WaitCursor


        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblSites, Chp_ID.ToString, Heading1, "Site_ID", 2, Tit, MaxFld, Fld, IAtrWid, IColWid)
        AddCurSelects(et, tblCurBlocks, strIDFld)
        Cursor.Current = Cursors.Default
        If Message1.Length > 0 Then
            MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        et.Present(1)
        If et.ICancel = 0 Then
            Return et.GetSelectedTable(False)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Shows the refs, with last and first name as titles, and returns the selection. If anything
    ''' throws, it shows the message and the function returns Nothing.
    ''' </summary>
    Public Shared Function EtSelectRefs(ByRef et As ET.clsETEleTab, Titl As String) As DataTable
        Dim Tit(2) As String
        Dim Fld(3) As String
        Try
            Const MaxFld As Integer = 3
            Dim IAtrWid(MaxFld) As Integer
            Dim IColWid(MaxFld + 1) As Integer
            Tit(2) = "FirstName"
            Tit(1) = "LastName"

            Fld(1) = "ActiveFlag"
            Fld(2) = "Email"
            Fld(3) = "Class"
            Cursor.Current = Cursors.WaitCursor


            et = New ET.clsETEleTab
            et.bSaveHierInfo = True
            et.TabSetup(Dbo.cnn, frmAll2.TblRefs, Chp_ID.ToString, "Refs", "Ref_ID", 2, Tit, MaxFld, Fld, IAtrWid, IColWid)

            Cursor.Current = Cursors.Default

            et.Present(1)
            Return et.GetSelectedTable(False)
        Catch ex As Exception
            MessageBox.Show("EtSelectRefs Exception: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Unlike EtSelectRefs, this passes Titl through as the heading. It preselects the current
    ''' blocks and returns Nothing on cancel.
    ''' </summary>
    Public Shared Function EtBlockRefs(ByRef et As ET.clsETEleTab, Titl As String, ByRef tblCurBlocks As DataTable, ByRef strIDFld As String) As DataTable
        Dim Tit(2) As String
        Const MaxFld As Integer = 3
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Tit(2) = "FirstName"
        Tit(1) = "LastName"

        Fld(1) = "ActiveFlag"
        Fld(2) = "Email"
        Fld(3) = "Class"
        Cursor.Current = Cursors.WaitCursor


        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblRefs, Chp_ID.ToString, Titl, "Ref_ID", 2, Tit, MaxFld, Fld, IAtrWid, IColWid)
        AddCurSelects(et, tblCurBlocks, strIDFld)
        Cursor.Current = Cursors.Default

        et.Present(1)
        If et.ICancel = 0 Then
            Return et.GetSelectedTable(False)
        Else
            Return Nothing
        End If

    End Function


    ''' <summary>
    ''' Shows teams with five title columns, adding the coach's first and last names to
    ''' organisation, league and nickname.
    ''' </summary>
    Public Shared Function EtSelectTeamCoaches(ByRef et As ET.clsETEleTab, Titl As String) As DataTable
        Dim NTit As Integer = 5
        Const MaxFld As Integer = 5
        Dim Tit(NTit) As String
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Tit(1) = DBPrefs.strOrgType
        Tit(2) = "League"
        Tit(3) = "NickName"
        Tit(4) = "CoachFirstname"
        Tit(5) = "CoachLastname"

        Fld(1) = DBPrefs.strOrgType
        Fld(2) = "League"
        Fld(3) = "AgeGroup"
        Fld(4) = "Class"
        Fld(5) = "NickName"

        Cursor.Current = Cursors.WaitCursor

        'Get Team table
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblTeams, Chp_ID.ToString, "Team Coaches", "Team_ID", NTit, Tit, MaxFld, Fld, IAtrWid, IColWid)

        Cursor.Current = Cursors.Default

        et.Present(1)
        Return et.GetSelectedTable(False)

    End Function

    ''' <summary>
    ''' Builds the assignment table with GetTableAsss, shows it with game title, ref position and
    ''' ref as titles, and returns the selection. If something throws after the table was built, the
    ''' unfiltered table is returned; if it throws earlier, Nothing is returned.
    ''' </summary>
    Shared Function EtSelectAsss(ByRef et As ET.clsETEleTab, Message1 As String, Heading1 As String) As DataTable
        Dim tblR As DataTable
        Try
            Dim NTit As Integer = 3
            Const MaxFld As Integer = 21
            Dim Tit(NTit) As String
            Dim Fld(MaxFld) As String
            Dim IAtrWid(MaxFld) As Integer
            Dim IColWid(MaxFld + 1) As Integer
            Dim IClnDsp(MaxFld + 1) As Integer
            Tit(1) = "GameTitle"
            Tit(2) = "RefPos"
            Tit(3) = "Ref"

            Fld(1) = "AID"
            Fld(2) = "GameTitle"
            Fld(3) = "Ref"
            Fld(4) = "HomeSchoolClub"
            Fld(5) = "HomeTeamLeague"
            Fld(6) = "HomeTeam"
            Fld(7) = "Visitors"
            Fld(8) = "Game_Date"
            Fld(9) = "Game_Time"
            Fld(10) = "NumberRefs"
            Fld(11) = "Status"
            Fld(12) = "GameSiteFullName"
            Fld(13) = "Fee"
            Fld(14) = "Pos"
            Fld(15) = "Notified"
            Fld(16) = "Confirmed"
            Fld(17) = "Reminded"
            Fld(18) = "Paid"
            Fld(19) = "RefPos"
            Fld(20) = "GID"
            Fld(21) = "GameType"


            Cursor.Current = Cursors.WaitCursor


            et = New ET.clsETEleTab
            et.bSaveHierInfo = True
            ' When the query fails, GetTableAsss returns Nothing after its own message, and this
            ' function returns Nothing without showing the table.
            tblR = GetTableAsss("")
            If tblR Is Nothing Then
                Return Nothing

            End If
            et.TabSetup(Dbo.cnn, tblR, Chp_ID.ToString, "Assignments", "Assignment_ID", 3, Tit, MaxFld, Fld, IAtrWid, IColWid)

            Cursor.Current = Cursors.Default
            If Message1.Length > 0 Then
                MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            et.Present(1)
            tblR = et.GetSelectedTable(False)
        Catch ex As Exception
            MessageBox.Show("Et Select Assignments Exception: " & ex.Message)
        End Try
        Return tblR

    End Function
    ''' <summary>
    ''' Builds the report table of paid and unpaid assignments, sorted by ref name, Paid and game
    ''' date, and sets up how the selection table displays, sorts, exports and aggregates it. The
    ''' user then either opens the menus (Yes) or exports to Excel at once (No); Cancel does
    ''' neither. The full query table is returned in every case, not a selection.
    ''' </summary>
    Public Shared Function EtExportPaidNotPaidAsss(ByRef et As ET.clsETEleTab, Message1 As String, Heading1 As String) As DataTable
        Dim NTit As Integer = 3
        Const MaxFld As Integer = 15
        Dim Tit(NTit) As String
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Dim IClnDsp(MaxFld + 1) As Integer
        Dim tblR As DataTable
        Tit(1) = "GameTitle"
        Tit(2) = "RefPos"
        Tit(3) = "Ref"

        Fld(1) = "AID"
        Fld(2) = "GameTitle"
        Fld(3) = "Ref"
        Fld(4) = "HomeSchoolClub"
        Fld(5) = "HomeTeamType"
        Fld(6) = "HomeTeam"
        Fld(7) = "Visitors"
        Fld(8) = "GameDate"
        Fld(9) = "GID"
        Fld(10) = "NumberRefs"
        Fld(11) = "Status"
        Fld(12) = "GameSiteFullName"
        Fld(13) = "Fee"
        Fld(14) = "Paid"
        Fld(15) = "RefPos"


        Cursor.Current = Cursors.WaitCursor

        et = New ET.clsETEleTab
        et.bSaveHierInfo = True

        et.ExcelOn = True
        tblR = GetTableAsssPaidNotPaid("R.LastName,R.FirstName,Paid,GameDate")
        If tblR Is Nothing Then
            Return Nothing
        End If
        et.TabSetup(Dbo.cnn, tblR, Chp_ID.ToString, "Assignments_Report", "Assignment_ID", 3, Tit, MaxFld, Fld, IAtrWid, IColWid)
        et.IHierOn = 1
        et.bAskNameOff = True
        et.IncludeFldName = 1
        et.bEEJustNum = False
        et.NEEDecPlc = 2

        ' The attribute numbers index into Fld. Display uses 3, 14, 2 and 13, which are Ref, Paid,
        ' GameTitle and Fee. Each array is ReDim'd to 16, one more than MaxFld.
        et.NAtrDsp = 4
        ReDim et.IAtrDsp(16)
        et.IAtrDsp(1) = 3
        et.IAtrDsp(2) = 14
        et.IAtrDsp(3) = 2
        et.IAtrDsp(4) = 13

        ' The sort keys are Ref, then Paid, then GameDate (fields 3, 14 and 8).
        et.NAtrSrt = 3
        ReDim et.IAtrSrt(16)
        et.IAtrSrt(1) = 3
        et.IAtrSrt(2) = 14
        et.IAtrSrt(3) = 8
        et.SetSort(et.NAtrSrt, et.IAtrSrt)

        ' The export columns are Ref, Paid, GameTitle, Status and Fee (fields 3, 14, 2, 11 and
        ' 13).
        et.NEESel = 5
        ReDim et.IEESel(16)
        et.IEESel(1) = 3
        et.IEESel(2) = 14
        et.IEESel(3) = 2
        et.IEESel(4) = 11
        et.IEESel(5) = 13

        ' Fee (field 13) is the single aggregated attribute, grouped by GameTitle and Ref (fields
        ' 2 and 3).
        et.NAgg = 1
        ReDim et.IAgg(16)
        et.IAgg(1) = 13

        et.NAggGrp = 2
        ReDim et.IAggGrp(16)
        et.IAggGrp(1) = 2
        et.IAggGrp(2) = 3

        Cursor.Current = Cursors.Default
        If Message1.Length > 0 Then
            MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Dim result As DialogResult
        result = MessageBox.Show("Show Menus?" & vbNewLine & "(if so, Click 'Excel Out', then 'Ok' for default Report.)", "Show Report Menus?", MessageBoxButtons.YesNoCancel)

        If result = DialogResult.Yes Then
            et.Present(1)
        ElseIf result = DialogResult.No Then
            et.ExportExcel(False)
        End If

        Return tblR

    End Function

    ''' <summary>
    ''' Shows the game table built by GetTableGames, with DID as the only title column, and returns
    ''' the selection. Returns Nothing if the table cannot be built.
    ''' </summary>
    Public Shared Function EtSelectGames(ByRef et As ET.clsETEleTab, Message1 As String, Heading1 As String) As DataTable
        Dim NTit As Integer = 1
        Const MaxFld As Integer = 18
        Dim Tit(NTit) As String
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Dim IClnDsp(MaxFld + 1) As Integer
        Tit(1) = "DID"

        Fld(1) = "DID"
        Fld(2) = "HomeTeam"
        Fld(3) = "Visitors"
        Fld(4) = "GameDate"
        Fld(5) = "GameTime"
        Fld(6) = "NumberRefs"
        Fld(7) = "Status"
        Fld(8) = "GameSite"
        Fld(9) = "Score"
        Fld(10) = "Winner"
        Fld(11) = "HRFee"
        Fld(12) = "RefFee"
        ' The field list names exactly six ref columns, Ref1 to Ref6, which matches MaxRefs.
        Fld(13) = "Ref1"
        Fld(14) = "Ref2"
        Fld(15) = "Ref3"
        Fld(16) = "Ref4"
        Fld(17) = "Ref5"
        Fld(18) = "Ref6"

        Cursor.Current = Cursors.WaitCursor


        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        Dim tblR As DataTable
        tblR = GetTableGames()
        If tblR Is Nothing Then
            Return Nothing

        End If
        et.TabSetup(Dbo.cnn, tblR, Chp_ID.ToString, "Games", "Game_ID", 1, Tit, MaxFld, Fld, IAtrWid, IColWid)

        Cursor.Current = Cursors.Default
        If Message1.Length > 0 Then
            MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        et.Present(1)

        tblR = et.GetSelectedTable(False)
        Return tblR


    End Function

    ''' <summary>
    ''' Shows organisation contacts with the organisation name and the contact's first and last
    ''' names as titles. The second field's name is the organisation type with "_Type" appended.
    ''' </summary>
    Shared Function EtSelectSchClubADs(ByRef et As ET.clsETEleTab, Titl As String) As DataTable
        Const NTit As Integer = 3
        Const MaxFld As Integer = 6
        Dim Tit(NTit) As String
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Tit(1) = DBPrefs.strOrgType
        Tit(2) = "ADFirstname"
        Tit(3) = "ADLastname"

        Fld(1) = DBPrefs.strOrgType
        Fld(2) = DBPrefs.strOrgType & "_Type"
        Fld(3) = "Email"
        Fld(4) = "City"
        Fld(5) = "State"
        Fld(6) = "Zip"

        Cursor.Current = Cursors.WaitCursor


        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblSchClub, Chp_ID.ToString, Titl, "SchClub_ID", NTit, Tit, MaxFld, Fld, IAtrWid, IColWid)

        Cursor.Current = Cursors.Default

        et.Present(1)
        Return et.GetSelectedTable(False)

    End Function

    ''' <summary>
    ''' Works like EtSelectSchClubADs with the current blocks preselected. It returns Nothing on
    ''' cancel.
    ''' </summary>
    Public Shared Function EtBlockSchClubADs(ByRef et As ET.clsETEleTab, Titl As String, ByRef tblCurBlocks As DataTable, ByRef strIDFld As String) As DataTable
        Const NTit As Integer = 3
        Const MaxFld As Integer = 6
        Dim Tit(NTit) As String
        Dim Fld(MaxFld) As String
        Dim IAtrWid(MaxFld) As Integer
        Dim IColWid(MaxFld + 1) As Integer
        Tit(1) = DBPrefs.strOrgType
        Tit(2) = "ADFirstname"
        Tit(3) = "ADLastname"

        Fld(1) = DBPrefs.strOrgType
        Fld(2) = DBPrefs.strOrgType & "_Type"
        Fld(3) = "Email"
        Fld(4) = "City"
        Fld(5) = "State"
        Fld(6) = "Zip"

        Cursor.Current = Cursors.WaitCursor


        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblSchClub, Chp_ID.ToString, Titl, "SchClub_ID", NTit, Tit, MaxFld, Fld, IAtrWid, IColWid)
        AddCurSelects(et, tblCurBlocks, strIDFld)

        Cursor.Current = Cursors.Default

        et.Present(1)
        If et.ICancel = 0 Then
            Return et.GetSelectedTable(False)
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Builds and runs one query that returns a row for each assignment slot in the current
    ''' chapter, with the game title, ref, home team, visitors, date, site, fee and paid flag. The
    ''' ORDER BY text is supplied by the caller. Returns Nothing after a message if building or
    ''' running it fails.
    ''' </summary>
    Private Shared Function GetTableAsssPaidNotPaid(Optional strOderBy As String = "") As DataTable
        Dim Sql As String = ""
        Dim str1 As String = ""
        Dim strFrom As String = ""
        Dim strWhere As String = ""
        Dim strOrderBy1 As String = strOderBy
        Try
            str1 = "Select "
            ' AID joins the game's DID and the slot position into one number. For example, DID 37
            ' with Pos 2 gives 372. This stays distinct as long as Pos is below 10.
            str1 = str1 & "(G.DID * 10 + A.Pos) as AID, " &
                    "(" & Dbo.SqlFormatDate("G.GameDate", 2) & " + ' ' + " &
                    Dbo.SqlFormatDate("G.GameDate", 3) & " + ' ' + " &
                    Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) &
                    " + ' vs. ' + " &
                    Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed)

            ' The "(GID:n)" suffix is added to the title only when DBPrefs.bShowIDs is set. Rows
            ' with Ref_ID = 0 show 'None' instead of a name.
            str1 = str1 & IIf(DBPrefs.bShowIDs, " + ' (GID:'+" & Dbo.SqlInt2String("G.DID") & "+')'", "") &
                    ") as GameTitle, " & Dbo.Sqliif("A.Ref_ID=0", "'None'", "(R.Lastname  + ', ' + R.Firstname)") & " as Ref," &
                    "S1.SchClubName as HomeSchoolClub," &
                    "T1.TeamType as HomeTeamType," &
                    Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & " as HomeTeam," &
                    Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed) & " as Visitors," &
                    "G.GameDate," &
                    "G.DID as GID ," &
                    "NumberRefs,Status," &
                    "(S1.SchClubName+' '+Si.GameSite) as GameSiteFullName, " &
                    "A.Pay as Fee," &
                    "A.Paid, " &
                    "'Ref'+" & Dbo.SqlInt2String("A.Pos") & " as RefPos"

            strFrom = " from "

            ' Every join is a LEFT JOIN, so an assignment still appears when its ref, team,
            ' organisation or site row is missing. Each join is nested in its own parentheses,
            ' which the Access SQL dialect requires when several joins are chained.
            strFrom = strFrom & "(((((((RS_RefGame A" &
                        " left join RS_Games G on G.Game_ID=A.Game_ID)" &
                        " left join RS_Refs R on A.Ref_ID=R.Ref_ID)" &
                        " left join RS_Teams T1 on G.Home_ID=T1.Team_ID)" &
                        " left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID)" &
                        " left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID)" &
                        " left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID)" &
                        " left join RS_Sites Si on G.Site_ID=Si.Site_ID) "

            ' Slots beyond the game's ref count are dropped. For example, a game with NumberRefs =
            ' 2 keeps Pos 1 and 2 and hides Pos 3.
            strWhere = "Where (A.Pos<=G.NumberRefs) and A.Chp_ID=" & Chp_ID.ToString
            ' An empty order argument falls back to ordering by Game_Date. The text is inserted
            ' into the SQL exactly as given.
            If strOrderBy1.Length = 0 Then strOrderBy1 = "Game_Date"
            strOrderBy1 = " Order by " & strOrderBy1 & " Asc "

            Sql = str1 & strFrom & strWhere & strOrderBy1

            GetTableAsssPaidNotPaid = Dbo.GetTab(Sql, "RefGames")
        Catch ex As Exception
            MessageBox.Show("Problem creating Assignments Table")
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Builds the assignment table used by EtSelectAsss. It has the same joins and filter as
    ''' GetTableAsssPaidNotPaid, plus split date and time, score, fee, game type and the notified,
    ''' confirmed, reminded and paid flags.
    ''' </summary>
    Private Shared Function GetTableAsss(Optional strOderBy As String = "") As DataTable
        Dim Sql As String = ""
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim strFrom As String = ""
        Dim strWhere As String = ""
        Dim strOrderBy1 As String = strOderBy
        Try
            str1 = "Select "
            ' Assignment_ID is Game_ID × 10 + Pos (for example 52 × 10 + 3 = 523) and is the key
            ' column for the selection table. AID uses the DID in the same way.
            str1 = str1 & "(A.Game_ID * 10 + A.Pos) as Assignment_ID, (G.DID * 10 + A.Pos) as AID, A.Game_ID,G.DID as GID, A.Ref_ID,'Ref'+" & Dbo.SqlInt2String("A.Pos") & " as RefPos," &
                    "(" & Dbo.SqlFormatDate("G.GameDate", 2) & " + ' ' + " &
                    Dbo.SqlFormatDate("G.GameDate", 3) & " + ' ' + " &
                    Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) &
                    " + ' vs. ' + " &
                    Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed)

            ' Position 1 is paid HRFee and every other position RefFee, each formatted as currency
            ' when DBPrefs.bPayAsCurrency is set.
            str1 = str1 & IIf(DBPrefs.bShowIDs, " + ' (GID:'+" & Dbo.SqlInt2String("G.DID") & "+')'", "") &
                    ") as GameTitle, " & Dbo.Sqliif("A.Ref_ID=0", "'None'", "(R.Lastname  + ', ' + R.Firstname)") & " as Ref," &
                    "S1.SchClubName as HomeSchoolClub," &
                    Dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & " as HomeTeam," &
                    Dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed) & " as Visitors," &
                    Dbo.SqlFormatDate("G.GameDate", 2) & " as Game_Date," &
                    Dbo.SqlFormatDate("G.GameDate", 3) & " as Game_Time," &
                    "T1.TeamType as HomeTeamLeague," &
                    "NumberRefs,Status," &
                    "(S1.SchClubName+' '+Si.GameSite) as GameSiteFullName, " &
                    "Score,Winner," &
                    Dbo.Sqliif("A.Pos=1", Dbo.SqlCurrency("HRFee", DBPrefs.bPayAsCurrency), Dbo.SqlCurrency("RefFee", DBPrefs.bPayAsCurrency)) & " as Fee," &
                    "G.GameDate," &
                    Dbo.SqlNvl("G.GameType", "''") & " as GameType," &
                    "A.Pos," &
                    "A.Notified," &
                    "A.Confirmed," &
                    "A.ReminderSent as Reminded," &
                    "A.Paid "

            strFrom = " from "

            strFrom = strFrom & "(((((((RS_RefGame A" &
                        " left join RS_Games G on G.Game_ID=A.Game_ID)" &
                        " left join RS_Refs R on A.Ref_ID=R.Ref_ID)" &
                        " left join RS_Teams T1 on G.Home_ID=T1.Team_ID)" &
                        " left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID)" &
                        " left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID)" &
                        " left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID)" &
                        " left join RS_Sites Si on G.Site_ID=Si.Site_ID) "

            strWhere = "Where (A.Pos<=G.NumberRefs) and A.Chp_ID=" & Chp_ID.ToString
            If strOrderBy1.Length = 0 Then strOrderBy1 = "Game_Date"
            str2 = " Order by " & strOrderBy1 & " Asc "

            Sql = str1 & strFrom & strWhere & str2

            GetTableAsss = Dbo.GetTab(Sql, "RefGames")
        Catch ex As Exception
            MessageBox.Show("Problem creating Assignments Table")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs the SQL that the game collection builds for Dbo. Returns Nothing after a message on
    ''' failure.
    ''' </summary>
    Public Shared Function GetTableGames() As DataTable

        Dim Sql As String = ""
        Try
            Sql = XGames.DBSql(Dbo)
            GetTableGames = Dbo.GetTab(Sql, "Games")


        Catch ex As Exception
            MessageBox.Show("Problem creating Games Table")
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Starts Excel through COM interop, opens ExcelFile and returns the name of the first sheet of
    ''' the first workbook through WorkSheetName. Excel is quit and a garbage collection forced on
    ''' both the success and the failure path. On failure WorkSheetName is left unchanged.
    ''' </summary>
    Public Shared Sub GetWorkBookName(ByRef ExcelFile As String, ByRef WorkSheetName As String)
        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            ExcelApp = New Microsoft.Office.Interop.Excel.Application
            ExcelApp.Workbooks.Open(ExcelFile)
            Dim osheet As Microsoft.Office.Interop.Excel.Worksheet
            osheet = CType(ExcelApp.Workbooks(1).Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
            WorkSheetName = osheet.Name
            osheet = Nothing
            ExcelApp.Quit()
            GC.Collect()
        Catch ex As Exception
            If ExcelApp IsNot Nothing Then
                ExcelApp.Quit()
                GC.Collect()
            End If
            MessageBox.Show("Unable to find Excel WorkSheet Name." & vbNewLine & ex.Message, "WorkSheet Name.", MessageBoxButtons.OK)
        End Try


    End Sub

    ''' <summary>
    ''' Runs Sql and reads column sFld of the first row only: as an integer when IType is 1,
    ''' otherwise as a string. Both outputs are reset to 0 and "" first, and they stay that way when
    ''' there are no rows or the value is null.
    ''' </summary>
    Shared Sub GetTabVal(ByVal Sql As String, ByVal sFld As String, ByRef IVal As Integer, ByRef sVal As String, ByVal IType As Integer)
        DT = Dbo.GetTab(Sql, "Tab1")
        IVal = 0
        sVal = ""
        If DT.Rows.Count > 0 Then
            If IType = 1 Then
                If Not DT.Rows(0).IsNull(sFld) Then
                    IVal = CInt(DT.Rows(0).Item(sFld))
                End If
            Else
                If Not DT.Rows(0).IsNull(sFld) Then
                    sVal = CStr(DT.Rows(0).Item(sFld))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits text of the form "Last, First". For example, "Smith, John" gives Last "Smith" and
    ''' First "John", because the first name starts two characters after the comma.
    ''' </summary>
    Public Shared Sub GetFirstLastName(sName As String, ByRef First As String, ByRef Last As String)
        Last = Mid(sName, 1, InStr(sName, ",") - 1)
        First = Mid(sName, InStr(sName, ", ") + 2)
    End Sub

    ''' <summary>
    ''' Refills cmb from the Sql reader with the values of sFld, skipping consecutive duplicates,
    ''' and then reselects the previous choice when it is still in the list. For Game_Date lists the
    ''' values must come sorted by date. In that case today's date, and the previously chosen date,
    ''' are inserted at their sorted positions if the data lacks them. IAll 1 puts "ALL" first and
    ''' IAll 2 puts a blank first.
    ''' </summary>
    Public Shared Sub LoadCombo(ByRef cmb As ComboBox, ByVal Sql As String, ByVal sFld As String, ByVal IAll As Integer)
        Dim sGot As String
        Dim sAllD, sHolderD As String
        Dim bFoundCurrentSelect As Boolean
        Dim bOnOrAfter As Boolean, bOnOrAfterDate As Boolean
        Dim bOnOrAfterCurSel As Boolean
        Dim dtCurOnOrAfter As DateTime
        Dim dtGotDate As DateTime
        Dim dtTodayDate As DateTime
        Dim sHolder As String = ""
        Try
            sAllD = ""
            sHolderD = ""
            bFoundCurrentSelect = False
            bOnOrAfter = False
            bOnOrAfterDate = False
            bOnOrAfterCurSel = False

            sHolder = ""
            ' The current choice is saved before Items.Clear so it can be restored after the
            ' refill.
            If cmb.SelectedItem IsNot Nothing Then
                sAllD = cmb.SelectedItem.ToString
            End If
            Try
                Dr = Dbo.GenGetReader(Sql)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            cmb.Items.Clear()
            If sFld = "Game_Date" Then
                'use frmAll2.ddlGamesOnOrAfter.SelectedIndex to determine if 'Selecting games starting today and on.'
                If frmAll2.ddlGamesOnOrAfter.SelectedIndex <> 1 Then
                    bOnOrAfter = True
                    dtTodayDate = Now
                    dtTodayDate = dtTodayDate.Date
                    sHolderD = dtTodayDate.ToString(Pref.Display_mmddyy_Date)
                End If


                ' A previously chosen date other than "all" is kept for insertion unless it is
                ' today's date already being inserted. If it cannot be parsed as a date, it is
                ' ignored.
                If (sAllD.Length > 0) And (sAllD.ToLower <> "all") Then
                    If (sAllD <> sHolderD) Or (Not bOnOrAfter) Then
                        Try
                            bOnOrAfterCurSel = True
                            dtCurOnOrAfter = System.DateTime.ParseExact(sAllD, Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)

                        Catch
                            bOnOrAfterCurSel = False
                        End Try
                    End If
                End If
            End If
            ' The first entry is added before BeginUpdate, so it always stays at index 0.
            If IAll = 1 Then
                cmb.Items.Add("ALL")
            ElseIf IAll = 2 Then
                cmb.Items.Add(" ")
            End If

            cmb.BeginUpdate()
            Try

            Do While Dr.Read
                'Check for null column values in some table like players, sel is null so not selectable.
                If Not IsDBNull(Dr.Item(sFld)) Then
                    sGot = CStr(Dr.Item(sFld))
                    If sGot.Length = 0 Then
                        sGot = " "
                    End If
                    If bOnOrAfter Or bOnOrAfterCurSel Then
                        ' While an insertion is pending, every row value must parse in the display
                        ' date format. A value that does not parse throws and ends in the outer
                        ' handler, so the list is left only partly filled.
                        dtGotDate = System.DateTime.ParseExact(sGot, Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                        ' Today's date is inserted just before the first later date. If a row
                        ' equals today exactly, the row adds it itself. Either way, the pending
                        ' flag is cleared so the date is inserted only once. For example, with
                        ' rows d1 < today < d2 the list becomes d1, today, d2.
                        If bOnOrAfter Then
                            If dtGotDate >= Now.Date Then
                                If dtGotDate > Now.Date Then
                                    Call AddStrCmb(sHolderD, sHolder, sAllD, bFoundCurrentSelect, cmb)
                                End If
                                bOnOrAfter = False
                            End If
                        End If
                        ' The previously chosen date is inserted in the same way, just before the
                        ' first later date, when it is not already in the data.
                        If bOnOrAfterCurSel Then
                            If dtGotDate >= dtCurOnOrAfter Then
                                If dtGotDate > dtCurOnOrAfter Then
                                    Call AddStrCmb(sAllD, sHolder, sAllD, bFoundCurrentSelect, cmb)
                                End If
                                bOnOrAfterCurSel = False
                            End If
                        End If
                    End If

                Else
                    ' A null GameSite is shown as "HomeTeamSite" and any other null value as
                    ' "None". These take part in the duplicate check like ordinary values.
                    If sFld = "GameSite" Then
                        sGot = "HomeTeamSite"
                    Else
                        sGot = "None"
                    End If
                End If
                ' Only a value that differs from the one just added is appended, so duplicates are
                ' removed only when they are next to each other in the reader's order.
                If sGot <> sHolder Then
                    cmb.Items.Add(sGot)
                    sHolder = sGot
                End If
            Loop
            ' If no date on or after today was found, or there were no rows, today's date is
            ' appended at the end.
            If bOnOrAfter Then cmb.Items.Add(Now.Date.ToString(Pref.Display_mmddyy_Date))
            Finally
                cmb.EndUpdate()
                If Dr IsNot Nothing Then
                    Dr.Close()
                    Dr.Dispose()
                End If
            End Try
            ' FindStringExact matches the item that equals the text, ignoring case.
            If cmb.Items.Contains(sAllD) Then
                cmb.SelectedIndex = cmb.FindStringExact(sAllD)
            ElseIf cmb.Items.Count > 0 Then
                cmb.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show("Load Combo Exception:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends strDisplay, records it as the last value added so the duplicate check in LoadCombo
    ''' sees it, and selects it when it equals the saved choice.
    ''' </summary>
    Shared Sub AddStrCmb(ByRef strDisplay As String, ByRef strDisplayPrev As String, ByRef curSel As String, ByRef bFndCurSel As Boolean, ByRef cmb As ComboBox)
        cmb.Items.Add(strDisplay)
        strDisplayPrev = strDisplay
        If strDisplay = curSel Then
            bFndCurSel = True
            cmb.SelectedIndex = cmb.Items.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' Returns the value's ToString text. I1 and I2 do not affect the result.
    ''' </summary>
    Shared Function Getv(ByVal Dbf As Object, ByVal I1 As Integer, ByVal I2 As Integer) As String
        Getv = Dbf.ToString
    End Function
    ''' <summary>
    ''' Joins today's short date with strTime and converts the result with CDate, so strTime must be
    ''' a time that the current culture can parse.
    ''' </summary>
    Public Shared Function GetDateTodayAt(ByVal strTime As String) As DateTime
        Dim strDateTime As String = Now.ToShortDateString & " " & strTime
        GetDateTodayAt = CDate(strDateTime)
    End Function
    ''' <summary>
    ''' Only Y is upper-cased, so L must already be upper case to match. A Nothing Y gives False.
    ''' </summary>
    Public Shared Function CheckL(ByVal Y As String, ByVal L As String) As Boolean
        CheckL = False
        If Not Y Is Nothing Then
            Try
                If Y.ToUpper = L Then CheckL = True
            Catch
            End Try
        End If
    End Function

    Shared Sub GetDirLoc(ByRef DirLoc As String, Titl As String)
        Call GSubs.GetFolderName(DirLoc, False, Titl)
    End Sub

    ''' <summary>
    ''' Returns False only when the address or the password is empty, or when both still hold the
    ''' built-in placeholder pair. When a custom server is used and the host or port is missing, it
    ''' shows the notice and opens the preferences as requested, but still returns True.
    ''' </summary>
    Public Shared Function IsGmailSet(bInform As Boolean, bShowPref As Boolean) As Boolean
        If Pref.AssignersEmailAddr.Length = 0 Or Pref.EmailPassword.Length = 0 Or
                (Pref.AssignersEmailAddr = "AGmailName@Gmail.com" And Pref.EmailPassword = "password") Or
                (Not Pref.bUseGmail And (Pref.EmailServer.Trim.Length = 0 Or Pref.intEmailPort = 0)) Then
            If bInform Then
                MessageBox.Show("Assigners Email Address, Password, Host Server, or Host Port Number is not currently set in 'Program Preferences'.",
                        "Email Address or Password not Entered in Program Preferences.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If bShowPref Then
                frmMain.tsmiProgramPreferences.PerformClick()
            End If
            If Pref.AssignersEmailAddr.Length = 0 Or Pref.EmailPassword.Length = 0 Or
                (Pref.AssignersEmailAddr = "AGmailName@Gmail.com" And Pref.EmailPassword = "password") Then
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns True on Yes, and also without asking when bAsk is False. No and Cancel both return
    ''' False; only Cancel also sets blnEECancel, which callers check to tell the two apart.
    ''' </summary>
    Public Shared Function AskYesNoCancel(Message As String, Title As String, bAsk As Boolean) As Boolean
        Dim nResult As DialogResult
        AskYesNoCancel = True
        blnEECancel = False
        If bAsk Then
            nResult = MessageBox.Show(Message,
                Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If nResult = DialogResult.Cancel Then
                AskYesNoCancel = False
                blnEECancel = True
            ElseIf nResult = DialogResult.No Then
                AskYesNoCancel = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Appends the whole file to the message body and marks the body as HTML. Returns False without
    ''' changing the message when the file does not exist.
    ''' </summary>
    Public Shared Function EmailTextCalEmbed(ByRef email As MailMessage, ByRef FileName As String) As Boolean
        ' Load html text from files.
        Dim sr As StreamReader
        Dim strBody As String
        Dim strLine As String
        strBody = ""
        If Not File.Exists(FileName) Then
            MessageBox.Show("Schedule File not found: " & FileName, "Schedule File not found.")
            Return False
        End If
        sr = New StreamReader(FileName)
        Do
            strLine = sr.ReadLine
            If strLine Is Nothing Then Exit Do
            ' ReadLine drops the line breaks, so the lines are joined without them. That is
            ' harmless for HTML markup but merges plain-text lines.
            strBody = strBody & strLine
        Loop
        sr.Close()
        sr.Dispose()
        Application.DoEvents()
        email.Body = email.Body & strBody
        email.IsBodyHtml = True
        Return True
    End Function

    ''' <summary>
    ''' Asks whether to look for the missing file. Yes opens a file dialog filtered by GetExt's
    ''' extension, and an empty result returns False. No shows a message that the email will not be
    ''' sent. Cancel returns False silently.
    ''' </summary>
    Public Shared Function AskFileName(ByRef FileName As String, Prompt As String, DefDir As String, FileType As String) As Boolean
        Dim ext As String
        ext = GetExt(FileType)

        If AskYesNoCancel(Prompt & " was not found at this location:" & vbNewLine & vbNewLine & FileName & vbNewLine & vbNewLine & "Did you want to find it now?",
                                   "Schedule file not found.", True) Then
            Call GSubs.GetFileName(DefDir, FileName, Prompt, FileType & " Files (*" & ext & ")|*" & ext &
                                          "|All Files (*.*)|*.*")
            If FileName.Length = 0 Then Return False
        ElseIf blnEECancel Then
            Return False
        Else
            MessageBox.Show("Email will not be sent without an attached schedule.", "Email Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The FileType comparison ignores case. "excel" uses Pref.ExcelExt with a dot in front, "text"
    ''' follows ITextOutputType, and any other type is treated as a calendar, giving .html or .jpg
    ''' per Pref.bCalFilesAsHtml.
    ''' </summary>
    Public Shared Function GetExt(FileType As String) As String
        If FileType.ToLower = "excel" Then
            GetExt = "." & Pref.ExcelExt
        ElseIf FileType.ToLower = "text" Then
            If ITextOutputType = 4 Then
                GetExt = ".html"
            Else
                GetExt = ".txt"

            End If
        Else
            If Pref.bCalFilesAsHtml Then
                GetExt = ".html"
            Else
                GetExt = ".jpg"
            End If

        End If
    End Function
    ''' <summary>
    ''' Sends a .txt file to the default printer with the shell's Print verb, or an .html file with
    ''' the PrintTo verb. For any other extension no file name is set, Process.Start throws, and the
    ''' handler shows a message and returns False.
    ''' </summary>
    Public Shared Function PrintFileX(Filename As String) As Boolean
        Try
            Dim Print As New ProcessStartInfo
            Dim PrintDlg As New PrintDialog

            If Filename.Length = 0 Then
                Return False
            End If

            ' Text files.
            If Filename.ToLower.EndsWith(".txt") Then
                Print.FileName = Filename
                Print.Verb = "Print"
                Print.Arguments = PrintDlg.PrinterSettings.PrinterName
                Print.WindowStyle = ProcessWindowStyle.Hidden
                Print.UseShellExecute = True
            ElseIf Filename.ToLower.EndsWith(".html") Then
                Print.FileName = Filename
                Print.Verb = "PrintTo"
                Print.Arguments = PrintDlg.PrinterSettings.PrinterName
            End If
            ' Process.Start is called after the extension check, outside the two branches.
            Process.Start(Print)
            Return True
        Catch ex As Exception
            MessageBox.Show("Problem printing in PrintFile." & vbNewLine & vbNewLine & "File: " & Filename & vbNewLine & vbNewLine & "Problem: " & ex.Message, "Problem Printing File", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False

        End Try
    End Function
    ''' <summary>
    ''' Like PrintFileX, but when the PrintTo verb fails for an .html file, the page is loaded into
    ''' a hidden WebBrowser and printed once loading completes. Other extensions do nothing and
    ''' still return True.
    ''' </summary>
    Public Shared Function PrintFile(Filename As String) As Boolean
        Try
            Dim Print As New ProcessStartInfo
            Dim PrintDlg As New PrintDialog '//so we can use your default printer name

            If Filename.Length = 0 Then
                Return False
            End If
            If Filename.ToLower.EndsWith(".txt") Then
                Print.FileName = Filename
                Print.Verb = "Print"
                Print.Arguments = PrintDlg.PrinterSettings.PrinterName
                Print.WindowStyle = ProcessWindowStyle.Hidden
                Print.UseShellExecute = True
                Process.Start(Print)
            ElseIf Filename.ToLower.EndsWith(".html") Then
                Try
                    Print.FileName = Filename
                    Print.Verb = "PrintTo"
                    Print.Arguments = PrintDlg.PrinterSettings.PrinterName
                    Process.Start(Print)
                Catch
                    ' Printing has to wait for DocumentCompleted because the browser loads the
                    ' page asynchronously. wbDocLoaded does the printing.
                    Dim wb As New System.Windows.Forms.WebBrowser
                    Dim uri As New Uri(Filename)
                    AddHandler wb.DocumentCompleted, AddressOf wbDocLoaded  ' Event for Later AFTER The DOCument Is Loaded
                    wb.Navigate(uri) ' Browse To Specified URI
                End Try
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Problem printing in PrintFile." & vbNewLine & vbNewLine & "File: " & Filename & vbNewLine & vbNewLine & "Problem: " & ex.Message, "Problem Printing File", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Sets the shared PSD's default page to landscape, ignoring any error, and then prints the
    ''' page from the WebBrowser that raised the event.
    ''' </summary>
    Public Shared Sub wbDocLoaded(sender As Object, e As EventArgs)         'Only For PRINT

        Dim PrintDlg As New PrintDialog

        Try
            If Not PSD Is Nothing Then
                PSD.PrinterSettings.DefaultPageSettings.Landscape = True
            End If

        Catch ex As Exception
        End Try

        CType(sender, WebBrowser).Print()


    End Sub

    ''' <summary>
    ''' Opens a .txt or .html file through StartProcess. Only the file name reaches StartProcess;
    ''' the verb and shell flag set here are not used. Other extensions leave the name empty, which
    ''' ends in the error message.
    ''' </summary>
    Public Shared Sub OpenFile(Filename As String)
        Try
            Dim Print As New ProcessStartInfo
            Dim PrintDlg As New PrintDialog '//so we can use your default printer name

            If Filename.Length = 0 Then
                Exit Sub
            End If
            If Filename.ToLower.EndsWith(".txt") Then
                Print.FileName = Filename
                Print.Verb = "Open"
                Print.UseShellExecute = True
            ElseIf Filename.ToLower.EndsWith(".html") Then
                Print.FileName = Filename
                Print.Verb = "Open"
            End If
            StartProcess(Print.FileName)
        Catch ex As Exception
            MessageBox.Show("Problem Opening file in OpenFile")

        End Try
    End Sub
    ''' <summary>
    ''' Passes the file name unchanged to StartProcess, whatever its extension.
    ''' </summary>
    Public Shared Sub ViewCal(Filename As String)
        Try
            Dim Print As New ProcessStartInfo
            If Filename.Length = 0 Then Exit Sub
            Print.FileName = Filename
            Print.Verb = "Open"
            StartProcess(Print.FileName)
        Catch ex As Exception
            MessageBox.Show("Problem Opening in ViewCal")
        End Try
    End Sub
    ''' <summary>
    ''' Finds the ref named in tmp, or adds a new one with ID 0 and sets blnRefsChanged. When
    ''' ISplitType &gt; 0 and there is no comma, a comma is inserted at the first space before the
    ''' search. tmp is ByRef, so the caller sees the rewritten text.
    ''' </summary>
    Public Shared Function FindAddRef(ByRef tmp As String, ByRef ISplitType As Integer) As clsRef
        Dim R As clsRef
        Dim NameParts As String()
        Dim strLast As String = ""
        Dim strAddress As String = ""

        ' Check for Ref in RefTable.
        If ISplitType > 0 AndAlso Not tmp.Contains(",") Then
            ' Type 1 first trims the text and shrinks each double space to one.
            If ISplitType = 1 Then
                tmp = tmp.Trim.Replace("  ", " ")
            End If
            ' For example, "John Smith" becomes "John, Smith", because the slice kept after the
            ' first space still begins with that space. A name with no space becomes ", John".
            If tmp.Contains(" ") Then
                i = tmp.IndexOf(" ")
                If i > 0 Then
                    tmp = tmp.Substring(0, i) & "," & tmp.Substring(i)
                Else
                    tmp = ", " & tmp
                End If
            Else
                tmp = ", " & tmp
            End If
        End If

        If XRefs.FindItemWithText(tmp, R) Then
            Return R
        End If
        R = New clsRef
        R.ItemID = 0
        ' If no match is found, the comma is removed and the text is split on whitespace. "John
        ' Smith" becomes the parts "John" and "Smith", and MakeName sets first name "Smith" and
        ' last name "John".
        tmp = tmp.Replace(",", "")
        NameParts = tmp.Split()
        MakeName(NameParts, R)
        XRefs.AddItem(R, 0, strLast, 0, strAddress, False)
        blnRefsChanged = True
        Return R
    End Function
    ''' <summary>
    ''' A single part becomes the first name. With two or more parts, the last part is the first
    ''' name and the rest are joined with single spaces and appended to Lastname. An empty array
    ''' changes nothing. The loop uses the shared counter i.
    ''' </summary>
    Public Shared Sub MakeName(ByRef RefNameParts() As String, ByRef R As clsRef)
        If RefNameParts.Length = 1 Then
            R.Firstname = RefNameParts(0)
        ElseIf RefNameParts.Length >= 2 Then
            R.Firstname = RefNameParts(RefNameParts.Length - 1)
            For i = 0 To RefNameParts.Length - 2
                R.Lastname = R.Lastname & RefNameParts(i)
                If i < RefNameParts.Length - 2 Then
                    R.Lastname = R.Lastname & " "
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' A Google Maps link to DestAddr: directions from SrcAddr when one is given, else a search for
    ''' DestAddr. The addresses are escaped for the query string.
    ''' </summary>
    Public Shared Function MapsUrl(ByVal DestAddr As String, Optional ByVal SrcAddr As String = Nothing) As String
        ' Each address is escaped in full, so characters such as spaces and ampersands cannot
        ' break the query string. For example, a space becomes %20.
        If SrcAddr Is Nothing Then Return "https://maps.google.com?q=" & Uri.EscapeDataString(DestAddr)
        Return "https://maps.google.com/maps?saddr=" & Uri.EscapeDataString(SrcAddr) & "&daddr=" & Uri.EscapeDataString(DestAddr)
    End Function
    ''' <summary>
    ''' Sets strSrc to the starting address for a distance lookup and bSrcDest to whether one was
    ''' found. A ref needs a non-zero ID and a street address. A team needs a non-zero ID and
    ''' organisation, and that organisation's street address.
    ''' </summary>
    Public Shared Sub GetSrcDest(ByRef bSrcDest As Boolean, ByRef strSrc As String, ByRef R As clsRef, ByRef T As clsTeam)
        ' Get Source location for Distance calculation.
        bSrcDest = True
        If SchedType = "Ref" Then
            If R Is Nothing Then
                bSrcDest = False
                Exit Sub
            End If
            If R.ID = 0 Or R.StreetAddr.Trim.Length = 0 Then
                bSrcDest = False
                Exit Sub
            End If
            strSrc = R.Address
        ElseIf SchedType = "Team" Then

            If T Is Nothing Then
                bSrcDest = False
                Exit Sub
            End If
            If T.ID = 0 Or T.SchClubID = 0 Then
                bSrcDest = False
                Exit Sub
            End If
            ' The organisation is loaded into the shared S, creating it if needed. strSrc is
            ' assigned before the street check, so it can change even when False is returned.
            If S Is Nothing Then S = New clsSchClub
            S.GetFromDB(T.SchClubID)
            strSrc = S.Address
            If S.StreetAddr.Trim.Length = 0 Then
                bSrcDest = False
                Exit Sub
            End If

        Else
            bSrcDest = False
        End If
    End Sub
    ''' <summary>
    ''' Counts the distinct leagues (TeamType values) and distinct organisations among the current
    ''' chapter's teams. A query that returns Nothing leaves the previous count in place.
    ''' </summary>
    Public Shared Sub SetNSchClubsLeaguesUsed()
        Dim tmp As String
        Dim tab As DataTable
        If Chp_ID = 0 Then Exit Sub
        tmp = "Select Distinct TeamType From RS_Teams Where Chp_ID=" & Chp_ID.ToString & " Group by TeamType"
        tab = Dbo.GetTab(tmp, "Leagues")
        If tab IsNot Nothing Then NLeaguesUsed = tab.Rows.Count
        tmp = "Select Distinct(SchClub_ID) From RS_Teams Where Chp_ID=" & Chp_ID.ToString & " Group by SchClub_ID"
        tab = Dbo.GetTab(tmp, "SchClubs")
        If tab IsNot Nothing Then NSchClubsUsed = tab.Rows.Count


    End Sub
    ''' <summary>
    ''' Currency formatting always uses 2 decimals. Otherwise the number is formatted with "N",
    ''' which uses the culture's group separators and default decimals.
    ''' </summary>
    Public Shared Function FormatPay(ByRef Pay As Double) As String
        If DBPrefs.bPayAsCurrency Then
            Return FormatCurrency(Pay, 2)
        Else
            Return Pay.ToString("N")
        End If
    End Function
    ''' <summary>
    ''' Parses a date in the display format, with any text past the format's length treated as a
    ''' time. For example, with a 10-character format, the rest of a longer string after character
    ''' 10 becomes the time. If parsing fails, CDate is tried on the date part alone, which drops
    ''' the time. If that fails too, bError is set, Msg is filled with HTML text, and today's date
    ''' is returned.
    ''' </summary>
    Public Shared Function GetDateFromString(strDateIn As String, strFldDesc As String, Optional ByRef bError As Boolean = False, Optional ByRef Msg As String = "") As Date
        Dim RetDate As Date = Now.Date
        Dim strDate As String
        Dim strTime As String
        bError = False
        strDate = strDateIn.Trim
        strTime = ""
        Try
            If strDate.Length > Pref.Display_mmddyy_Date.Length Then
                strTime = strDate.Substring(Pref.Display_mmddyy_Date.Length)
                strDate = strDate.Substring(0, Pref.Display_mmddyy_Date.Length)
            End If
            RetDate = System.DateTime.ParseExact(strDate, Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)
            If strTime.Length > 0 Then
                ' The date and time are joined as a string and converted back to a Date through
                ' VB's implicit conversion.
                RetDate = RetDate.ToShortDateString & " " & strTime
            End If
        Catch ex As Exception
            Try
                RetDate = CDate(strDate)
            Catch ex2 As Exception
                bError = True
                Msg = "'" & strDateIn & "' in field '" & strFldDesc & "' is not a valid Date.<br />"

            End Try
        End Try
        Return RetDate
    End Function
    ''' <summary>
    ''' Opens a file or web address through the shell with its default handler. Process.Start throws
    ''' for an empty name, and callers catch that.
    ''' </summary>
    Public Shared Sub StartProcess(ByRef strUrl As String)
        Dim ps As System.Diagnostics.Process
        ps = New System.Diagnostics.Process
        ps.StartInfo.FileName = strUrl
        ps.StartInfo.UseShellExecute = True
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono's shell execute opens no address or file; the desktop's opener (xdg-open) does.
            ' A file's backslashes, which Mono's own file calls take (MONO_IOMAP), become slashes.
            ps.StartInfo.FileName = "xdg-open"
            ps.StartInfo.Arguments = """" & strUrl.Replace("\"c, "/"c) & """"
            ps.StartInfo.UseShellExecute = False
        End If
        ps.Start()
    End Sub
End Class
