Option Strict Off
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports RSCode
Imports RefSched
Imports Xunit

''' <summary>
''' The email jobs, on a database made through the program. The program's own email
''' preferences point at the local SMTP server (stubs/smtp/smtp-server; .ci/run starts it, and the
''' tests start it when it is not up), and each test reads the messages the server kept.
''' </summary>
<Collection("RefSched globals")>
Public Class RefSchedEmailTests
    Implements IDisposable

    ''' <summary>
    ''' The database, the preferences file and every schedule file a job writes are kept in this
    ''' folder, so attachments can later be read back from it by file name.
    ''' </summary>
    Private ReadOnly Tmp As New TempFolder
    ''' <summary>
    ''' Catches the program's message boxes: Answer sets the reply each box gets, and Shown keeps
    ''' their texts, which the tests check and also join into their assertion messages so that a
    ''' failure shows what the program reported.
    ''' </summary>
    Private ReadOnly Boxes As New MsgBoxCatcher
    ''' <summary>
    ''' Falls back to 2525 when the variable is unset; CInt throws if the variable holds something
    ''' that is not a number.
    ''' </summary>
    Private Shared ReadOnly Port As Integer = CInt(If(Environment.GetEnvironmentVariable("REFSCHED_SMTP_PORT"), "2525"))
    ''' <summary>
    ''' The server keeps each message it receives as one file in this folder, and Mails() reads them
    ''' back from here.
    ''' </summary>
    Private Shared ReadOnly MailDir As String = Path.Combine(If(Environment.GetEnvironmentVariable("REFSCHED_SMTP_DIR"), "/tmp/refsched-smtp"), "mail")
    ''' <summary>
    ''' Mail files already in the folder when the test starts, so messages from earlier tests or
    ''' runs are not counted.
    ''' </summary>
    Private ReadOnly Before As HashSet(Of String)
    ' The program preferences the tests change, put back afterwards for the other test classes.
    Private ReadOnly PrefFields As Reflection.FieldInfo() = GetType(clsPrefClass).GetFields()
    ''' <summary>
    ''' Values of every public field of clsGlobals.Pref, taken before the constructor changes any of
    ''' them and written back by index in Dispose.
    ''' </summary>
    Private ReadOnly PrefSaved As Object()

    ''' <summary>
    ''' The order is needed: make sure the server is up, take the mailbox and preference snapshots,
    ''' and only then point the preferences at the temporary folder and the local server.
    ''' </summary>
    Public Sub New()
        Try
            ' The connection only probes the port and is closed at once; any failure to connect
            ' sends control to the Catch, which starts the server.
            Using c As New Net.Sockets.TcpClient("127.0.0.1", Port)
            End Using
        Catch
            ' The script is found four folders above the test binaries folder.
            Dim script As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/smtp/smtp-server"))
            ' Runs the script's start command through bash and waits for it to finish, so the
            ' snapshot of the mail folder that follows sees the folder the server uses.
            Using p = Process.Start(New ProcessStartInfo("bash", """" & script & """ start") With {.UseShellExecute = False})
                p.WaitForExit()
            End Using
        End Try
        ' Directory.GetFiles throws if the mail folder does not exist, so the server must have
        ' created it by now.
        Before = New HashSet(Of String)(Directory.GetFiles(MailDir))
        ' Captured before PreferencesFile and the folders change, so Dispose gives other test
        ' classes back the values they had.
        PrefSaved = PrefFields.Select(Function(f) f.GetValue(clsGlobals.Pref)).ToArray()
        ' Anything the program writes to its preferences file goes into the temporary folder.
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        ' Else InitKeyWords reloads the list window's games (with no database open).
        clsGlobals.Pref.bAlwaysExportFullSchedules = False
        clsGlobals.Pref.InitKeyWords()
        With clsGlobals.Pref
            ' Export folders point at the temporary folder, so each schedule file a job writes and
            ' mails can be found later with Tmp.File.
            .DBDir = Tmp.Folder : .RefExDir = Tmp.Folder : .TeamExDir = Tmp.Folder : .SiteExDir = Tmp.Folder : .PlayerExDir = Tmp.Folder
            .bAutoEmailAllOff = False
            ' Email set up: the assigner's account on the local server, "Use Gmail" off.
            .bUseGmail = False
            .EmailServer = "localhost"
            ' The same port the constructor probed, so the program sends to the server the tests
            ' read from.
            .intEmailPort = Port
            ' The assigner's address is the account mail is sent from.
            .AssignersEmailAddr = "assigner@example.org"
            .EmailPassword = "pw"
        End With
    End Sub

    ''' <summary>
    ''' Teardown order matters: the reminder timer stops first, the list window is reset and hidden,
    ''' pending messages run, the database closes, the preferences are restored, and only then are
    ''' the box catcher and the folder holding the database file disposed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopped first so no reminder tick runs while the database is being closed.
        Timer().Enabled = False
        ' A site job leaves the games list filtered by the last site's org: its filters are reset.
        clsGlobals.frmAll2.ShowAllGames()
        clsGlobals.frmAll2.Hide()
        ' Lets pending window messages run before the database is closed.
        Application.DoEvents()
        clsGlobals.Dbo.CloseDB()
        ' PrefSaved was built from this same array, so index i holds field i's saved value.
        For i = 0 To PrefFields.Length - 1
            PrefFields(i).SetValue(clsGlobals.Pref, PrefSaved(i))
        Next
        Boxes.Dispose()
        Tmp.Dispose()
    End Sub

    ''' <summary>
    ''' Refs Ann and Cy (with email and web password) and Bob (no email); orgs Central (AD email)
    ''' and North (none); teams Eagles and Hawks (coach email) and Owls (none); players Pat
    ''' (Eagles) and Sam (Hawks) with email, Lou (Hawks) without; game 1 Eagles-Hawks tomorrow at
    ''' Central Field with Ann, Bob and Cy; game 2 Hawks-Owls in 10 days at North Park with Ann, Cy.
    ''' </summary>
    Private Sub OpenTestDb()
        ' Each test gets a new database file in its own temporary folder.
        Dim file As String = Tmp.File("RefSched.mdb")
        ' A separate clsDbo creates and fills the file; its Chp_ID of 1 matches the Chp_ID of
        ' every inserted row.
        Dim db As New clsDbo With {.DbName = file, .Chp_ID = 1}
        Assert.True(db.CreateDatabase(True), String.Join(" || ", Boxes.Shown))
        Assert.True(db.Open(), String.Join(" || ", Boxes.Shown))
        ' The DID values are the ids used by the other rows and by AddGame: for example, Hawks
        ' (team 2) and Owls (team 3) both belong to org 2, North. Bob's empty Email is what raises
        ' the missing-address boxes in several tests.
        For Each s As String In {
            "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Class,Email,InternetPassword,StreetAddr) values (1,1,'Ann','Lee','Y','1','ann@example.org','pa','')",
            "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Class,Email,InternetPassword,StreetAddr) values (1,2,'Bob','Day','Y','1','','pb','')",
            "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Class,Email,InternetPassword,StreetAddr) values (1,3,'Cy','Dunn','Y','1','cy@example.org','pc','')",
            "Insert into RS_SchClubs (Chp_ID,DID,SchClubName,ADFirstname,ADLastname,Email) values (1,1,'Central','Al','Ames','ad@example.org')",
            "Insert into RS_SchClubs (Chp_ID,DID,SchClubName,ADFirstname,ADLastname,Email) values (1,2,'North','Ned','Nye','')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName,CoachFirstname,CoachLastname,CoachEmail) values (1,1,1,'Boys Var','Eagles','Ed','Egan','eagles@example.org')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName,CoachFirstname,CoachLastname,CoachEmail) values (1,2,2,'Boys Var','Hawks','Hal','Hart','hawks@example.org')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName,CoachFirstname,CoachLastname,CoachEmail) values (1,3,2,'Boys Var','Owls','Oz','Orr','')",
            "Insert into RS_Players (Chp_ID,DID,Team_ID,SchClub_ID,Firstname,Lastname,ActiveFlag,Email) values (1,1,1,1,'Pat','Poe','Y','pat@example.org')",
            "Insert into RS_Players (Chp_ID,DID,Team_ID,SchClub_ID,Firstname,Lastname,ActiveFlag,Email) values (1,2,2,2,'Sam','Sims','Y','sam@example.org')",
            "Insert into RS_Players (Chp_ID,DID,Team_ID,SchClub_ID,Firstname,Lastname,ActiveFlag,Email) values (1,3,2,2,'Lou','Low','Y','')",
            "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite,GameSiteAddress) values (1,1,1,'Central Field','1 Main St')",
            "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite,GameSiteAddress) values (1,2,2,'North Park','2 Oak St')"}
            db.GenNonQuerySql(s)
        Next
        ' Closed before the program's own global connection opens the same file.
        db.CloseDB()
        ' Reset because the support-database test switches the global connection to SQL Server.
        clsGlobals.Dbo.bIsDbSqlServer = False
        clsGlobals.Dbo.DbName = file
        ' The Reminders test shows that opening a database enables the reminder timer when
        ' reminders are on, so the timer is turned off here; no tick then runs before a test asks
        ' for one.
        Assert.True(clsGlobals.OpenDatabase(False), String.Join(" || ", Boxes.Shown))
        Timer().Enabled = False
        ' The sport name starts most subjects the tests check, for example "Soccer Reffing: "
        ' followed by the game text.
        clsGlobals.DBPrefs.Sport = "Soccer"
        clsGlobals.DBPrefs.bShowPlayerList = True
        ' Reminders are off by default; only the Reminders test turns them on.
        clsGlobals.DBPrefs.bSendReminderEmail = False
        ' Games are saved as the game form saves them, with every ref slot.
        Dim T0 As Date = Now.Date.AddHours(18)
        AddGame(1, 2, T0.AddDays(1), 1, {1, 2, 3})
        AddGame(2, 3, T0.AddDays(10), 2, {1, 3})
        ' Both lists are reloaded from the rows just saved, so Game() and the mail jobs see the
        ' two games and their assignments.
        clsGlobals.XGames.GetItemsFromDB()
        clsGlobals.XAsss.GetItemsFromDB()
        ' The list window is shown and its tables are filled, since the menus and jobs work with
        ' it.
        clsGlobals.frmAll2.Show()
        clsGlobals.frmAll2.InitAllTables()
    End Sub

    ''' <summary>
    ''' The refs array fills AssRefs starting at slot 1, and NumberRefs is its length: {1, 2, 3}
    ''' puts Ann in slot 1, Bob in slot 2 and Cy in slot 3.
    ''' </summary>
    Private Shared Sub AddGame(home As Integer, vis As Integer, dte As Date, site As Integer, refs() As Integer)
        Dim G As New clsGame With {.Home_ID = home, .Visitor_ID = vis, .GameDate = dte, .NumberRefs = refs.Length, .Site_ID = site,
                                   .HRFee = 30, .RefFee = 20, .GameType = "League", .Status = "On"}
        For i = 1 To refs.Length
            G.AssRefs(i) = refs(i - 1)
        Next
        ' Asserted so that a failed save stops the test here and not later at a mail count.
        Assert.True(G.AddtoDB(False, True))
    End Sub

    ''' <summary>
    ''' Reads the in-memory list, so a game's Text reflects the last save; First throws if no game
    ''' has that DID.
    ''' </summary>
    Private Shared Function Game(DID As Integer) As clsGame
        Return clsGlobals.XGames.oItems.Values.Cast(Of clsGame).First(Function(g) g.DID = DID)
    End Function

    ''' <summary>
    ''' The reminder timer is a non-public instance property of the main form, reached by
    ''' reflection; Option Strict Off lets the Object it returns be used as a Timer.
    ''' </summary>
    Private Shared Function Timer() As Timer
        Return GetType(formMain).GetProperty("TmrReminderEmail", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(clsGlobals.frmMain)
    End Function

    ''' <summary>Clicks an item of the main window's menus or toolbar.</summary>
    Private Shared Sub Menu(name As String)
        ' PerformClick runs the item's Click handler on this thread and returns after the job and
        ' any modal dialogs it opened have finished, which is why DialogDriver handlers must be
        ' registered before the call.
        CType(GetType(formMain).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(clsGlobals.frmMain), ToolStripItem).PerformClick()
    End Sub

    ''' <summary>Opens a game in the game form, as the list window's Display button does.</summary>
    Private Shared Sub DisplayGame(DID As Integer)
        ' Only ItemID is copied from the listed game into a new clsGame, which then opens the game
        ' form for that item.
        Dim f As New clsGame With {.ItemID = Game(DID).ItemID}
        f.Show(f.ItemID)
    End Sub

    ''' <summary>For a second driver: the dialog the first one drives.</summary>
    Private Shared Sub Ignore(f As Form)
    End Sub

    ''' <summary>ET's selection menu: ticks the rows whose text contains one of the parts, then OK.</summary>
    Private Shared Sub PickRows(f As Form, ParamArray parts() As String)
        ' A row is picked if its text contains any one part as a substring, so "Eagles" picks
        ' every row that mentions that team.
        Dim lb As ListBox = DialogDriver.Ctl(f, "lbAvl")
        For i = 0 To lb.Items.Count - 1
            Dim t As String = lb.Items(i).ToString
            If parts.Any(Function(p) t.Contains(p)) Then lb.SetSelected(i, True)
        Next
        ' The ticked rows are moved over with cmdSel before OK closes the menu.
        DialogDriver.Ctl(f, "cmdSel").PerformClick()
        DialogDriver.Ctl(f, "btnOK").PerformClick()
    End Sub

    ''' <summary>
    ''' Runs a schedule mail job from its menu item: the options dialog keeps the preferences
    ''' (default folder, pick the items, no confirmations) and the items whose text holds a part
    ''' are picked. Missing-address boxes are answered OK (skip and go on).
    ''' </summary>
    Private Sub MailScheds(item As String, ParamArray parts() As String)
        With clsGlobals.Pref
            .bExportUseDefaultDir = True : .bExportSelectItems = True : .bExportInform = False
        End With
        ' Answers each missing-address box with OK, so the job skips that person and goes on.
        Boxes.Answer = DialogResult.OK
        ' One handler is registered for each of the four option dialogs because this helper serves
        ' every schedule job; only the dialog the chosen menu item opens ever appears.
        Using drv As New DialogDriver
            For Each n In {"formRefSchedMailOptions", "formTeamSchedMailOptions", "formSiteSchedMailOptions", "formPlayerSchedMailOptions"}
                drv.Handle(n, Sub(f) DialogDriver.Ctl(f, "btnOK").PerformClick())
            Next
            drv.Handle("frmSelMenuS", Sub(f) PickRows(f, parts))
            ' Returns once the whole job is done, so the driver's errors are checked while the
            ' driver still exists.
            Menu(item)
            Assert.Empty(drv.Errors)
        End Using
    End Sub

    ''' <summary>The messages the server received since the test began, in order.</summary>
    Private Function Mails() As List(Of String)
        ' The server names its files with numbers in the order it receives them, so sorting
        ' numerically keeps that order; CLng throws on any file name that is not a number. For
        ' example, 10 sorts after 9, where a string sort would put it first.
        Return Directory.GetFiles(MailDir).Where(Function(f) Not Before.Contains(f)).
            OrderBy(Function(f) CLng(Path.GetFileNameWithoutExtension(f))).Select(Function(f) File.ReadAllText(f)).ToList()
    End Function

    ''' <summary>Each message's envelope recipients, sorted (the program's order is its lists' order).</summary>
    Private Shared Function Tos(M As List(Of String)) As String()
        ' Sorts the recipients inside each message and then the messages themselves, so the checks
        ' do not depend on the program's list order: "cy@…, ann@…" becomes "ann@…, cy@…".
        Return M.Select(Function(x) String.Join(", ", Header(x, "X-Envelope-To").Split({", "}, StringSplitOptions.None).OrderBy(Function(a) a))).OrderBy(Function(a) a).ToArray()
    End Function

    Private Shared Function MailTo(M As List(Of String), addr As String) As String
        ' Single throws unless exactly one message has that exact recipient header, so it also
        ' checks that each person got one message of their own.
        Return M.Single(Function(x) Header(x, "X-Envelope-To") = addr)
    End Function

    Private Shared Function Header(m As String, name As String) As String
        ' Multiline mode lets ^ match at the start of any line; the capture takes the value plus
        ' its folded continuation lines (a CRLF followed by a space or a tab), and the CRLFs are
        ' then removed. For example, "Subject: A" + CRLF + " B" becomes "A B". The first matching
        ' line anywhere in the message is used.
        Return Regex.Match(m, "^" & name & ": *(.*(\r\n[ \t].*)*)", RegexOptions.Multiline Or RegexOptions.IgnoreCase).Groups(1).Value.Replace(vbCrLf, "").Trim
    End Function

    ''' <summary>The message's text parts, decoded (base64 or quoted-printable).</summary>
    Private Shared Function Body(m As String) As String
        Dim Out As New Text.StringBuilder
        ' Splits on MIME boundary lines (a CRLF, "--", the rest of the line, and a CRLF); the
        ' closing boundary splits too, and the first piece holds the message's own headers.
        For Each part In Regex.Split(m, "\r\n--[^\r\n]*\r\n")
            ' A part's headers end at its first blank line; a piece with no blank line has no body
            ' and is skipped.
            Dim i As Integer = part.IndexOf(vbCrLf & vbCrLf)
            If i < 0 Then Continue For
            Dim H As String = part.Substring(0, i), B As String = part.Substring(i + 4)
            ' Only text parts are kept, so binary attachments stay out of the result.
            If Not Regex.IsMatch(H, "Content-Type: *text/", RegexOptions.IgnoreCase) Then Continue For
            If Regex.IsMatch(H, "Content-Transfer-Encoding: *base64", RegexOptions.IgnoreCase) Then
                ' Line breaks and any other characters outside the base64 alphabet are removed
                ' before decoding, and the bytes are read as UTF-8.
                B = Text.Encoding.UTF8.GetString(Convert.FromBase64String(Regex.Replace(B, "[^A-Za-z0-9+/=]", "")))
            ElseIf Regex.IsMatch(H, "Content-Transfer-Encoding: *quoted-printable", RegexOptions.IgnoreCase) Then
                ' Soft line breaks ("=" at the end of a line) are joined first, then each =XX with
                ' uppercase hex becomes the character with that code; for example, "=3D" becomes
                ' "=".
                B = Regex.Replace(B.Replace("=" & vbCrLf, ""), "=([0-9A-F]{2})", Function(x) ChrW(Convert.ToInt32(x.Groups(1).Value, 16)))
            End If
            ' Parts with any other encoding are appended as they are.
            Out.Append(B)
        Next
        Return Out.ToString
    End Function

    ''' <summary>The file names of the message's attachments.</summary>
    Private Shared Function Attached(m As String) As List(Of String)
        ' The file name is either quoted or runs up to a semicolon or the end of the line; only
        ' one of the two groups matches, so joining them gives the name. Each filename= in the
        ' message adds one entry.
        Return Regex.Matches(m, "filename=(?:""([^""\r\n]+)""|([^;\r\n]+))").Cast(Of Match).Select(Function(x) x.Groups(1).Value & x.Groups(2).Value).ToList()
    End Function

    <Fact>
    Public Sub ProgramPreferences_TestEmail_AlsoWhenAJobFindsEmailNotSetUp()
        ' The placeholder assigner account below makes the job treat email as not set up, as the
        ' first asserted box shows.
        OpenTestDb()
        With clsGlobals.Pref
            .AssignersEmailAddr = "AGmailName@Gmail.com"
            .EmailPassword = "password"
        End With
        Using drv As New DialogDriver
            ' Not set up: the job sends the user to the preferences, where he enters the server
            ' and his account, tests them and saves; the job then goes on (cancelled here).
            drv.Handle("formPreferencesProg", Sub(f)
                                                  ' The handler enters the local server and a new
                                                  ' account, sends the test message, saves with OK,
                                                  ' and closes the form if it is still open so the job
                                                  ' can go on.
                                                  CType(DialogDriver.Ctl(f, "chkUseGmailServer"), CheckBox).Checked = False
                                                  CType(DialogDriver.Ctl(f, "txtEmailServer"), TextBox).Text = "localhost"
                                                  CType(DialogDriver.Ctl(f, "txtEmailPortNumber"), TextBox).Text = Port.ToString
                                                  CType(DialogDriver.Ctl(f, "txtAssignersEmail"), TextBox).Text = "me@example.org"
                                                  CType(DialogDriver.Ctl(f, "txtGmailPassword"), TextBox).Text = "secret"
                                                  DialogDriver.Ctl(f, "btnTestEmail").PerformClick()
                                                  DialogDriver.Ctl(f, "btnOK").PerformClick()
                                                  If f.Visible Then f.Close()
                                              End Sub)
            ' The options dialog that follows is cancelled, so the test message is the only mail
            ' sent.
            drv.Handle("formRefSchedMailOptions", Sub(f) DialogDriver.Ctl(f, "btnCancel").PerformClick())
            Menu("tsmiEmailRefsText")
            Assert.Empty(drv.Errors)
        End Using
        Assert.Contains(Boxes.Shown, Function(x) x.StartsWith("Email Address or Password not Entered in Program Preferences.|"))
        Assert.Contains(Boxes.Shown, Function(x) x.StartsWith("Test Message Sent|"))
        Dim M = Mails()
        Assert.True(M.Count = 1, String.Join(" || ", Boxes.Shown))
        ' The test message goes to the account just entered and is sent from it too.
        Assert.StartsWith("X-Envelope-To: me@example.org" & vbCrLf, M(0))
        Assert.Equal("me@example.org", Header(M(0), "From"))
        Assert.Equal("Ref Scheduler Test Email", Header(M(0), "Subject"))
        Assert.Contains("Testing Ref Scheduler's ability to send emails", Body(M(0)))
        ' OK kept the account in the program preferences and their file.
        Assert.Equal("localhost", clsGlobals.Pref.EmailServer)
        ' The preferences file records the server as a "/HostEmailServer=" line.
        Assert.Contains("/HostEmailServer=localhost", File.ReadAllText(clsGlobals.Pref.PreferencesFile))
    End Sub

    <Fact>
    Public Sub RefGameEmail_ByHand_FromTheGameForm()
        OpenTestDb()
        ' "Bob has no Email Address specified. Do you still want to Send?" Yes: he is left out.
        Boxes.Answer = DialogResult.Yes
        ' Holds chkNAll's state as read after the emails were sent.
        Dim Checked As Boolean
        ' A dialog opened from a driven dialog needs a driver of its own (a busy timer does not tick).
        Using drv As New DialogDriver, drv2 As New DialogDriver
            ' The game form stays open while the email form is driven, so the second driver must
            ' leave it alone and act only on the email form.
            drv2.Handle("formGameAddEdit", AddressOf Ignore)
            drv2.Handle("formRefGameEmail", Sub(f)
                                               CType(DialogDriver.Ctl(f, "rbGameRequest"), RadioButton).Checked = True
                                               CType(DialogDriver.Ctl(f, "txtAddMessage"), TextBox).Text = "Bring a whistle."
                                               DialogDriver.Ctl(f, "btnSend").PerformClick()
                                           End Sub)
            drv.Handle("formGameAddEdit", Sub(f)
                                              ' btnEMAll opens the ref email form, which drv2
                                              ' handles while this handler is still running;
                                              ' chkNAll is read only after that form returns.
                                              DialogDriver.Ctl(f, "btnEMAll").PerformClick()
                                              Checked = CType(DialogDriver.Ctl(f, "chkNAll"), CheckBox).Checked
                                              f.Hide()
                                          End Sub)
            DisplayGame(1)
            Assert.Empty(drv.Errors.Concat(drv2.Errors))
        End Using
        Dim M = Mails()
        Assert.True(M.Count = 1, String.Join(" || ", Boxes.Shown))
        ' One message goes to Ann and Cy together; Bob, with no address, is left out after the Yes
        ' answer.
        Assert.Equal({"ann@example.org, cy@example.org"}, Tos(M))
        Assert.Equal("Soccer Reffing: " & Game(1).Text, Header(M(0), "Subject"))
        Dim B As String = Body(M(0))
        ' Refs are named "Last, First" in slot order, and Bob is missing because he was left out.
        Assert.Contains("Attention Refs: <br />Lee, Ann<br />Dunn, Cy<br />", B)
        Assert.Contains("Are you available to Ref this Game?", B)
        Assert.Contains("Bring a whistle.", B)
        Assert.Contains(Boxes.Shown, Function(x) x.StartsWith("Missing Email Address|Day, Bob has no Email Address"))
        Assert.True(Checked)
    End Sub

    <Fact>
    Public Sub RefGameEmail_OnSave_WhenRefsAreNotifiedAutomatically()
        OpenTestDb()
        ' Turns on automatic assignment emails; the game form's notify box is read to show it
        ' follows this preference.
        clsGlobals.DBPrefs.bSendAssignmentEmails = True
        ' Game 2 moved one hour later, so saving it counts as a change to the game's details.
        Dim NewTime As Date = Game(2).GameDate.AddHours(1)
        Dim Auto As Boolean
        Boxes.Answer = DialogResult.Yes
        Using drv As New DialogDriver
            drv.Handle("formGameAddEdit", Sub(f)
                                              Auto = CType(DialogDriver.Ctl(f, "chkAutomaticallyNotifyRefs"), CheckBox).Checked
                                              ' Saving after a time change sends the change email
                                              ' without a separate send step.
                                              CType(DialogDriver.Ctl(f, "dtpGameTime"), DateTimePicker).Value = NewTime
                                              DialogDriver.Ctl(f, "cmdSave").PerformClick()
                                              f.Hide()
                                          End Sub)
            DisplayGame(2)
            Assert.Empty(drv.Errors)
        End Using
        Assert.True(Auto)
        Dim M = Mails()
        Assert.True(M.Count = 1, String.Join(" || ", Boxes.Shown))
        ' Game 2's two refs get the change message together.
        Assert.Equal({"ann@example.org, cy@example.org"}, Tos(M))
        Assert.Equal("Soccer Reffing Game Change: " & Game(2).Text, Header(M(0), "Subject"))
        Assert.Contains("The Game Details have Changed.", Body(M(0)))
        Assert.Contains("Game Time: " & NewTime.ToShortTimeString, Body(M(0)))
    End Sub

    <Fact>
    Public Sub Reminders_TimerMenuAndClosingTheGameForm()
        OpenTestDb()
        With clsGlobals.DBPrefs
            ' A 2-day window covers game 1 (18:00 tomorrow) but not game 2 (ten days out); the two
            ' inform preferences make the menu and the game form report their results in a box,
            ' even when nothing is sent.
            .IReminderDays = 2 : .bSendReminderEmail = True : .bAutoEmailsOff = False
            .bInformReminderEmail = True : .bInformReminderEmailEvenifNone = True
        End With
        ' Timer: a database opens with reminders on; shortly after, game 1's refs are reminded
        ' (Bob has no address and is skipped).
        clsGlobals.DBPrefs.PutPrefInDB()
        Assert.True(clsGlobals.OpenDatabase(False))
        Assert.True(Timer().Enabled)
        ' Polls for up to 30 seconds, with DoEvents, so the timer's Tick can run on this thread;
        ' it stops once two messages have arrived.
        Dim Until As Date = Now.AddSeconds(30)
        Do While Mails().Count < 2 And Now < Until
            Application.DoEvents() : Threading.Thread.Sleep(50)
        Loop
        Dim M = Mails()
        Assert.True(M.Count = 2, String.Join(" || ", Boxes.Shown))
        ' Each ref gets a reminder of their own, one recipient per message.
        Assert.Equal({"ann@example.org", "cy@example.org"}, Tos(M))
        Assert.Equal("Soccer Reffing Reminder: " & Game(1).Text, Header(M(0), "Subject"))
        ' Menu: asked for by hand even with reminders off; game 2 is now within the days.
        clsGlobals.DBPrefs.bSendReminderEmail = False
        ' An 11-day window now covers game 2 as well; game 1's refs are not reminded again, so
        ' only game 2's two refs get mail and the total becomes 2 + 2 = 4.
        clsGlobals.DBPrefs.IReminderDays = 11
        Menu("CheckSendReminderEmailsToolStripMenuItem")
        M = Mails()
        Assert.True(M.Count = 4, String.Join(" || ", Boxes.Shown))
        ' The newest message, in arrival order, is for game 2.
        Assert.Equal("Soccer Reffing Reminder: " & Game(2).Text, Header(M(3), "Subject"))
        Assert.Contains("2 Game Reminder Emails sent to:", Boxes.Shown.Last)
        ' Closing the game form checks again: none left.
        clsGlobals.DBPrefs.bSendReminderEmail = True
        Using drv As New DialogDriver
            ' Closing the form triggers the check; no new mail arrives, and the last box reports
            ' that none was needed.
            drv.Handle("formGameAddEdit", Sub(f) f.Close())
            DisplayGame(1)
        End Using
        Assert.Equal(4, Mails().Count)
        Assert.Contains("No Game Reminder Emails needed", Boxes.Shown.Last)
    End Sub

    <Fact>
    Public Sub RefSchedules_Excel_FromTheToolbar()
        OpenTestDb()
        ' The extension chosen here ends each attachment name, for example Ann_Lee_Sched.xls.
        clsGlobals.Pref.ExcelExt = "xls"
        ' Bob is picked too, so that his missing-address box appears and is answered OK.
        MailScheds("tsbMailRefSch", "Lee, Ann", "Day, Bob", "Dunn, Cy")
        Dim M = Mails()
        Assert.True(M.Count = 2, String.Join(" || ", Boxes.Shown))
        Assert.Equal({"ann@example.org", "cy@example.org"}, Tos(M))
        Dim Ann As String = MailTo(M, "ann@example.org")
        Assert.Equal("Soccer Reffing Schedule for Ann Lee", Header(Ann, "Subject"))
        Assert.Contains("In attached file please find Soccer Reffing Schedule for Ann Lee", Body(Ann))
        Assert.Equal({"Ann_Lee_Sched.xls"}, Attached(Ann))
        Assert.Equal({"Cy_Dunn_Sched.xls"}, Attached(MailTo(M, "cy@example.org")))
        Assert.Contains(Boxes.Shown, Function(x) x.StartsWith("Missing Email Address|Day, Bob has no Email Address"))
        ' The last box sums the job up: 2 of the 3 picked refs were mailed.
        Assert.Contains("2 of 3 Ref Schedules were mailed.", Boxes.Shown.Last)
    End Sub

    <Fact>
    Public Sub RefSchedules_Calendar_Embedded()
        OpenTestDb()
        ' Calendars as HTML and embedded: the calendar is the message body, with no attachment.
        clsGlobals.Pref.bCalFilesAsHtml = True
        clsGlobals.Pref.bEmailCalEmbed = True
        MailScheds("tsmiEmailRefsCal", "Lee, Ann", "Dunn, Cy")
        Dim M = Mails()
        Assert.True(M.Count = 2, String.Join(" || ", Boxes.Shown))
        Assert.Equal({"ann@example.org", "cy@example.org"}, Tos(M))
        Dim Ann As String = MailTo(M, "ann@example.org")
        Assert.Equal("Soccer Reffing Schedule Calendar for Ann Lee", Header(Ann, "Subject"))
        Dim B As String = Body(Ann)
        Assert.Contains("<h1>Soccer Reffing Schedule for Ann Lee</h1>", B)
        Assert.Contains("Eagles", B)
        Assert.Empty(Attached(Ann))
    End Sub

    <Fact>
    Public Sub TeamSchedules_Text_Embedded()
        OpenTestDb()
        ' Owls' coach has no address, so only two of the three teams get mail.
        clsGlobals.Pref.bEmailTextEmbed = True
        MailScheds("tsmiEmailTeamsText", "Eagles", "Hawks", "Owls")
        Dim M = Mails()
        Assert.True(M.Count = 2, String.Join(" || ", Boxes.Shown))
        Assert.Equal({"eagles@example.org", "hawks@example.org"}, Tos(M))
        Dim Eagles As String = MailTo(M, "eagles@example.org")
        ' Teams are named as org;team.
        Assert.Equal("Soccer Team Schedule for: Central;Eagles", Header(Eagles, "Subject"))
        Assert.Contains("<h1>Soccer Team Schedule for: Central;Eagles</h1>", Body(Eagles))
        ' The opponent appears in the same org;team form.
        Assert.Contains("<td>North;Hawks</td>", Body(Eagles))
        Assert.Empty(Attached(Eagles))
        Assert.Contains(Boxes.Shown, Function(x) x.Contains("coach has no Email Address"))
    End Sub

    <Theory>
    <InlineData("tsmiEmailSitesCal", ".html")>
    <InlineData("tsmiEmailSitesExcel", ".xls")>
    Public Sub SiteSchedules_Attached(item As String, ext As String)
        OpenTestDb()
        ' Not embedded, so calendars are attached as .html files.
        clsGlobals.Pref.bEmailCalEmbed = False
        clsGlobals.Pref.ExcelExt = "xls"
        clsGlobals.bAlwaysWriteSchedules = True
        ' With no general site manager address, each schedule goes to its site's org AD, as the
        ' recipients asserted below show.
        clsGlobals.DBPrefs.GenGameSiteMgrEmail = ""
        ' North's AD has an address here: each site's schedule goes to its own org's AD.
        clsGlobals.XSchClubs.oItems.Values.Cast(Of clsSchClub).First(Function(o) o.Name = "North").Email = "nye@example.org"
        MailScheds(item, "Central Field", "North Park")
        Dim M = Mails()
        Assert.True(M.Count = 2, String.Join(" || ", Boxes.Shown))
        ' Arrival order follows the picked sites: Central Field, to Central's AD, then North Park,
        ' to North's AD.
        Assert.StartsWith("X-Envelope-To: ad@example.org" & vbCrLf, M(0))
        Assert.Contains("Central Field", Header(M(0), "Subject"))
        Assert.StartsWith("X-Envelope-To: nye@example.org" & vbCrLf, M(1))
        Assert.Contains("North Park", Header(M(1), "Subject"))
        ' Each message carries exactly one attachment.
        Assert.All(M, Sub(x) Assert.Single(Attached(x)))
        Assert.EndsWith(ext, Attached(M(1))(0))
        If ext <> ".xls" Then Return
        ' The second site's schedule holds its game too (game 2, Hawks-Owls at North Park).
        Dim Sh As Object = CreateObject("Excel.Application").Workbooks.Open(Tmp.File(Attached(M(1))(0))).Worksheets(1)
        Assert.Equal("North;Owls", Sh.Cells(2, 4).Value)
    End Sub

    <Fact>
    Public Sub PlayerSchedules_Excel_Attached()
        OpenTestDb()
        ' The newer Excel format, to show the attachment takes whichever extension is set.
        clsGlobals.Pref.ExcelExt = "xlsx"
        MailScheds("tsmiEmailPlayersExcel", "Poe, Pat", "Sims, Sam", "Low, Lou")
        Dim M = Mails()
        Assert.True(M.Count = 2, String.Join(" || ", Boxes.Shown))
        Assert.Equal({"pat@example.org", "sam@example.org"}, Tos(M))
        Dim Sam As String = MailTo(M, "sam@example.org")
        Assert.Equal("Soccer Player Schedule for: North;Hawks", Header(Sam, "Subject"))
        Assert.Single(Attached(Sam))
        Assert.EndsWith(".xlsx", Attached(Sam)(0))
        ' Lou has no address, so only Pat and Sam get mail.
        Assert.Contains(Boxes.Shown, Function(x) x.Contains("Lou") AndAlso x.Contains("has no Email Address"))
        ' Their calendars go to the players too, the second as much as the first.
        MailScheds("tsmiEmailPlayersCal", "Poe, Pat", "Sims, Sam")
        ' Only the messages after the first job's are checked, so each player gets a calendar mail
        ' of their own.
        Assert.Equal({"pat@example.org", "sam@example.org"}, Tos(Mails().Skip(M.Count).ToList))
    End Sub

    <Fact>
    Public Sub GroupEmail_ToRefsCoachesADsAndPlayers()
        OpenTestDb()
        Using drv As New DialogDriver, drv2 As New DialogDriver
            ' drv2 leaves the email form to drv and handles the selection menus each button opens;
            ' the menu handler is replaced before each click so that each list gets its own picks.
            drv2.Handle("formEmail", AddressOf Ignore)
            drv.Handle("formEmail", Sub(f)
                                        ' Bob is picked too, which brings up the box listing refs
                                        ' with no address.
                                        drv2.Handle("frmSelMenuS", Sub(s) PickRows(s, "Lee, Ann", "Day, Bob"))
                                        DialogDriver.Ctl(f, "btnSelectRefs").PerformClick()
                                        drv2.Handle("frmSelMenuS", Sub(s) PickRows(s, "Eagles"))
                                        DialogDriver.Ctl(f, "btnSelectCoaches").PerformClick()
                                        drv2.Handle("frmSelMenuS", Sub(s) PickRows(s, "Central"))
                                        DialogDriver.Ctl(f, "btnSelectADs").PerformClick()
                                        drv2.Handle("frmSelMenuS", Sub(s) PickRows(s, "Sims, Sam"))
                                        DialogDriver.Ctl(f, "btnSelectPlayers").PerformClick()
                                        CType(DialogDriver.Ctl(f, "txtEmailSubject"), TextBox).Text = "Season opener"
                                        CType(DialogDriver.Ctl(f, "txtAddMessage"), TextBox).Text = "See you all on Saturday."
                                        DialogDriver.Ctl(f, "btnSend").PerformClick()
                                        If f.Visible Then f.Close()
                                    End Sub)
            Menu("tsmiGroupEmail")
            Assert.Empty(drv.Errors.Concat(drv2.Errors))
        End Using
        Dim M = Mails()
        Assert.True(M.Count = 1, String.Join(" || ", Boxes.Shown))
        ' A single message goes to all four people picked; Bob is not among them.
        Assert.Equal({"ad@example.org, ann@example.org, eagles@example.org, sam@example.org"}, Tos(M))
        Assert.Equal("Season opener", Header(M(0), "Subject"))
        Assert.Contains("See you all on Saturday.", Body(M(0)))
        Assert.Contains(Boxes.Shown, Function(x) x.StartsWith("Refs with no Email Address|") AndAlso x.Contains("Bob Day"))
    End Sub

    <Fact>
    Public Sub RefInternetPasswords()
        OpenTestDb()
        clsGlobals.Pref.bExportInform = False
        ' Answers Bob's missing-address box with OK, so the job goes on with the others.
        Boxes.Answer = DialogResult.OK
        Using drv As New DialogDriver
            drv.Handle("frmSelMenuS", Sub(f) PickRows(f, "Lee, Ann", "Day, Bob", "Dunn, Cy"))
            Menu("tsmiEmailRefsInternetPasswords")
            Assert.Empty(drv.Errors)
        End Using
        Dim M = Mails()
        Assert.True(M.Count = 2, String.Join(" || ", Boxes.Shown))
        Assert.Equal({"ann@example.org", "cy@example.org"}, Tos(M))
        Dim Cy As String = MailTo(M, "cy@example.org")
        Assert.Equal("Soccer Reffing Schedule Internet Access for: Dunn, Cy", Header(Cy, "Subject"))
        Dim B As String = Body(Cy)
        ' The username is the ref's "Last, First" name, and the password is the ref's
        ' InternetPassword column.
        Assert.Contains("Username: Dunn, Cy<br />Password: pc<br />", B)
        Assert.Contains("Chapter Code: " & clsGlobals.Chapter_Code, B)
        Assert.Contains("2 of 3 Ref Internet Passwords were mailed.", Boxes.Shown.Last)
    End Sub

    <Fact>
    Public Sub CurrentDatabase_ToSupport_RefusedForSqlServer()
        OpenTestDb()
        ' Yes answers the confirmation before the database is sent.
        Boxes.Answer = DialogResult.Yes
        Menu("tsmiCurrentDatabase")
        Dim M = Mails()
        Assert.True(M.Count = 1, String.Join(" || ", Boxes.Shown))
        ' The database copy goes to a fixed support address.
        Assert.StartsWith("X-Envelope-To: Support@bluefield.example" & vbCrLf, M(0))
        Assert.Equal("Ref Scheduler Database for Soccer Chapter_Code: " & clsGlobals.Chapter_Code, Header(M(0), "Subject"))
        Assert.Equal({"UploadDB.mdb"}, Attached(M(0)))
        ' The attachment is the copy of the database file.
        Dim Data As String = Regex.Match(M(0), "filename=""?UploadDB.mdb""?\r\n(?:[^\r\n]+\r\n)*\r\n([A-Za-z0-9+/=\r\n]+)").Groups(1).Value
        ' The decoded bytes must equal the UploadDB.mdb copy the job left in the database folder.
        Assert.Equal(File.ReadAllBytes(Tmp.File("UploadDB.mdb")), Convert.FromBase64String(Data.Replace(vbCrLf, "")))
        ' A Sql Server database is refused with a message and nothing is sent.
        Dim Old As String = Environment.GetEnvironmentVariable("REFSCHED_SQLSERVER_DIR")
        Environment.SetEnvironmentVariable("REFSCHED_SQLSERVER_DIR", Tmp.Folder)
        Try
            clsGlobals.Dbo.CloseDB()
            ' The global connection is switched to a SQL Server database, which is created and
            ' then opened through the program.
            clsGlobals.Dbo.bIsDbSqlServer = True
            With clsGlobals.Dbo
                .DbName = "Chapter"
                .SSServer = "(local)"
                .strCnn = "Provider=SQLOLEDB;Server=(local);Integrated security=SSPI;database=Chapter"
                .strSSCnn = "Server=(local);Initial Catalog=Chapter;Integrated Security=SSPI;"
            End With
            Assert.True(clsGlobals.Dbo.CreateDatabase(True), String.Join(" || ", Boxes.Shown))
            clsGlobals.Dbo.CloseDB()
            Assert.True(clsGlobals.OpenDatabase(False), String.Join(" || ", Boxes.Shown))
            ' The same menu item now only shows the refusal box.
            Menu("tsmiCurrentDatabase")
            clsGlobals.Dbo.CloseDB()
        Finally
            ' Back to Access mode even when an assertion above fails, so that Dispose and later
            ' tests use the Access file.
            clsGlobals.Dbo.bIsDbSqlServer = False
            Environment.SetEnvironmentVariable("REFSCHED_SQLSERVER_DIR", Old)
        End Try
        ' Still the single message from the Access run: nothing was sent for SQL Server.
        Assert.Equal(1, Mails().Count)
        Assert.Contains("Database is not an Access database|", Boxes.Shown.Last)
    End Sub
End Class
