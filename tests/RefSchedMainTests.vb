Option Strict Off
Imports System.Reflection
Imports RSCode
Imports RefSched
Imports Xunit

''' <summary>
''' formMain's members that the rest of the program calls (RefreshFrmAll2, CreatNewDatabaseMain,
''' EmailSubject/EmailBody, ChkAndSendReminderEmail), the export-field picker ExcelExport2 as
''' formAllList.GetData uses it, and the Sql Server login's connection strings. The program's shared
''' state (clsGlobals) is used as the program uses it, on databases made in a temporary folder.
''' </summary>
<Collection("RefSched globals")>
Public Class RefSchedMainTests
    Implements IDisposable

    Private ReadOnly Tmp As New TempFolder
    Private ReadOnly Boxes As New MsgBoxCatcher

    Public Sub New()
        ' OpenDatabase writes the preferences; they go to the temporary folder.
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        ' Set up once: InitKeyWords also reloads the list window's games once that is loaded.
        If clsGlobals.Pref.KeyWordsI Is Nothing Then clsGlobals.Pref.InitKeyWords()
        clsGlobals.Pref.DBDir = Tmp.Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list window that the program shows is hidden again before its database closes.
        clsGlobals.frmAll2.Hide()
        Application.DoEvents()
        clsGlobals.Dbo.CloseDB()
        Boxes.Dispose()
        Tmp.Dispose()
    End Sub

    ''' <summary>
    ''' A database with two refs, two teams, a site and two games: game 1 starts in 20 hours, game 2
    ''' in 10 days. Game 1 has refs in both positions (Ann, reminder not sent; Bob, already sent),
    ''' game 2 has Ann. It is opened as the program opens one (OpenDatabase).
    ''' </summary>
    Private Sub OpenTestDb()
        Dim file As String = Tmp.File("RefSched.mdb")
        Dim db As New clsDbo With {.DbName = file, .Chp_ID = 1}
        Assert.True(db.CreateDatabase(True), String.Join(" || ", Boxes.Shown))
        Assert.True(db.Open(), String.Join(" || ", Boxes.Shown))
        For Each s As String In {
            "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Email,StreetAddr) values (1,1,'Ann','Lee','Y','ann@example.org','')",
            "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Email,StreetAddr) values (1,2,'Bob','Day','Y','bob@example.org','')",
            "Insert into RS_SchClubs (Chp_ID,DID,SchClubName) values (1,1,'Central')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,1,1,'Boys Var','Eagles')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,2,1,'Boys Var','Hawks')",
            "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite,GameSiteAddress) values (1,1,1,'Central Field','1 Main St')",
            "Insert into RS_Games (Chp_ID,DID,Home_ID,Visitor_ID,GameDate,NumberRefs,Status,Site_ID,HRFee,RefFee) values (1,1,1,2," & db.SqlDateTime(Now.AddHours(20)) & ",2,'On',1,30,20)",
            "Insert into RS_Games (Chp_ID,DID,Home_ID,Visitor_ID,GameDate,NumberRefs,Status,Site_ID,HRFee,RefFee) values (1,2,2,1," & db.SqlDateTime(Now.AddDays(10)) & ",1,'On',1,30,20)",
            "Insert into RS_RefGame (Chp_ID,Game_ID,Ref_ID,Pos,Notified,Confirmed,Paid,ReminderSent) values (1,1,1,1,'N','N','N','N')",
            "Insert into RS_RefGame (Chp_ID,Game_ID,Ref_ID,Pos,Notified,Confirmed,Paid,ReminderSent) values (1,1,2,2,'N','N','N','Y')",
            "Insert into RS_RefGame (Chp_ID,Game_ID,Ref_ID,Pos,Notified,Confirmed,Paid,ReminderSent) values (1,2,1,1,'N','N','N','N')"}
            db.GenNonQuerySql(s)
        Next
        db.CloseDB()
        clsGlobals.Dbo.bIsDbSqlServer = False
        clsGlobals.Dbo.DbName = file
        Assert.True(clsGlobals.OpenDatabase(False), String.Join(" || ", Boxes.Shown))
    End Sub

    Private Shared Function Game(DID As Integer) As clsGame
        Return clsGlobals.XGames.oItems.Values.Cast(Of clsGame).First(Function(g) g.DID = DID)
    End Function

    Private Shared Function Ref(Text As String) As clsRef
        Dim R As clsRef = Nothing
        Assert.True(clsGlobals.XRefs.FindItemWithText(Text, R), Text)
        Return R
    End Function

    <Fact>
    Public Sub RefreshFrmAll2_ReloadsListsAndGridsAfterABulkChange()
        OpenTestDb()
        ' As the program does after an open: the list window is shown with its grids.
        clsGlobals.frmAll2.Show()
        clsGlobals.frmAll2.InitAllTables()
        Dim DGRefs As DataGridView = DialogDriver.Ctl(clsGlobals.frmAll2, "DGRefs")
        Assert.Equal(2, DGRefs.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))

        ' A bulk change straight in the database, as the quick adds and imports make.
        clsGlobals.Dbo.GenNonQuerySql("Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag) values (1,3,'Cy','Dunn','Y')")
        clsGlobals.frmMain.RefreshFrmAll2(False)

        Assert.Equal(4, clsGlobals.XRefs.oItems.Count)
        Assert.Equal("Cy", Ref("Dunn, Cy").Firstname)
        Assert.Equal(3, DGRefs.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
    End Sub

    <Fact>
    Public Sub CreatNewDatabaseMain_Access_CreatesAndOpensTheChosenFile()
        Dim file As String = Tmp.File("New Chapter.mdb")
        Dim SF1 As SaveFileDialog = GetType(formMain).GetProperty("SF1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(clsGlobals.frmMain)
        Using drv As New DialogDriver
            ' The save dialog, filled in and confirmed as its user does.
            drv.Handle("DialogForm", Sub(f)
                                         Dim fd = GetType(FileDialog)
                                         CType(fd.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(SF1), ComboBox).Text = file
                                         CType(fd.GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(SF1), Button).PerformClick()
                                     End Sub)
            clsGlobals.frmMain.CreatNewDatabaseMain(False)
            Assert.Empty(drv.Errors)
        End Using

        Assert.True(IO.File.Exists(file))
        Assert.True(clsGlobals.Dbo.bDBOpen, String.Join(" || ", Boxes.Shown))
        Assert.False(clsGlobals.Dbo.bIsDbSqlServer)
        Assert.Equal(file, clsGlobals.Dbo.DbName)
        Assert.Equal(RSCode.clsDbo.ExpectedDBVersion, clsGlobals.Dbo.DBVersion)
        ' The new database holds its default chapter and no items yet.
        Assert.Equal("1", clsGlobals.Chapter_Code)
        Assert.Equal(1, clsGlobals.XRefs.oItems.Count)
        Assert.Equal(file, clsGlobals.Pref.DefDB)
    End Sub

    <Fact>
    Public Sub EmailSubjectAndBody_TellEachRefWhatHappenedToTheGame()
        OpenTestDb()
        clsGlobals.DBPrefs.Sport = "Soccer"
        clsGlobals.G = Game(1)
        Dim One As New Collection From {Ref("Lee, Ann")}
        Dim Two As New Collection From {Ref("Lee, Ann"), Ref("Day, Bob")}
        Dim fm = clsGlobals.frmMain

        Assert.Equal("Soccer Reffing Assignment: " & Game(1).Text, fm.EmailSubject(1))
        Assert.Equal("Soccer Reffing Game Change: " & Game(1).Text, fm.EmailSubject(2))
        Assert.Equal("Soccer Reffing Unassignment: " & Game(1).Text, fm.EmailSubject(3))

        Dim B1 As String = fm.EmailBody(One, 1)
        Assert.StartsWith("Attention Ref: Lee, Ann<br /><br />For the following Game: <br /><br />" & fm.EmailGameDesc(Game(1), 1, Ref("Lee, Ann")), B1)
        Assert.Contains("You have been Assigned to Ref this Game.", B1)
        Dim B2 As String = fm.EmailBody(Two, 2)
        Assert.StartsWith("Attention Refs: <br />Lee, Ann<br />Day, Bob<br /><br />", B2)
        Assert.Contains("The Game Details have Changed.", B2)
        ' Several refs get the plain map search, not directions from one ref's address.
        Assert.Contains("maps.google.com?q=1%20Main%20St", B2)
        Assert.Contains("You are no longer Assigned to Ref this Game.", fm.EmailBody(One, 3))
        Assert.DoesNotContain("Assigned to Ref this Game.", B2)
    End Sub

    <Fact>
    Public Sub ChkAndSendReminderEmail_MailsOnlyDueUnremindedAssignments()
        OpenTestDb()
        ' The program's email account points at the local server (stubs/smtp/smtp-server, which
        ' CI starts); Mono checks the certificate against the name "localhost".
        With clsGlobals.Pref
            .bUseGmail = False
            .EmailServer = "localhost"
            .intEmailPort = CInt(If(Environment.GetEnvironmentVariable("REFSCHED_SMTP_PORT"), "2525"))
            .AssignersEmailAddr = "assigner@example.org"
            .EmailPassword = "pw"
            .bAutoEmailAllOff = False
        End With
        Dim MailDir As String = IO.Path.Combine(If(Environment.GetEnvironmentVariable("REFSCHED_SMTP_DIR"), "/tmp/refsched-smtp"), "mail")
        Dim Before As New HashSet(Of String)(IO.Directory.GetFiles(MailDir))
        With clsGlobals.DBPrefs
            .bAutoEmailsOff = False
            .IReminderDays = 2
            .bInformReminderEmail = True
            .bInformReminderEmailEvenifNone = True
            ' Reminders not wanted: nothing is checked.
            .bSendReminderEmail = False
        End With
        clsGlobals.frmMain.ChkAndSendReminderEmail()
        Assert.Empty(Boxes.Shown)

        clsGlobals.DBPrefs.bSendReminderEmail = True
        clsGlobals.frmMain.ChkAndSendReminderEmail()
        ' Game 1 is within the 2 days: Ann's reminder goes out, Bob's was already sent; game 2 is
        ' 10 days away.
        Dim Mails = IO.Directory.GetFiles(MailDir).Where(Function(f) Not Before.Contains(f)).Select(Function(f) IO.File.ReadAllText(f)).ToList()
        Assert.True(Mails.Count = 1, Mails.Count & ": " & String.Join(" || ", Boxes.Shown))
        Assert.StartsWith("X-Envelope-To: ann@example.org", Mails(0))
        Assert.Contains("Reffing Reminder: " & Game(1).Text, Mails(0))
        Dim Rows = clsGlobals.Dbo.GetTab("Select Game_ID,Pos,ReminderSent from RS_RefGame order by Game_ID,Pos", "Reminded").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
        Assert.Equal({Game(1).ItemID & "|1|Y", Game(1).ItemID & "|2|Y", Game(2).ItemID & "|1|N"}, Rows)
        Assert.Single(Boxes.Shown)
        Assert.Contains("1 Game Reminder Email sent to:", Boxes.Shown(0))

        ' A second check finds none left and says so.
        clsGlobals.frmMain.ChkAndSendReminderEmail()
        Assert.Equal(Before.Count + 1, IO.Directory.GetFiles(MailDir).Length)
        Assert.Equal(2, Boxes.Shown.Count)
        Assert.Contains("No Game Reminder Emails needed", Boxes.Shown(1))
    End Sub

    <Fact>
    Public Sub ExcelExport2_ChosenFieldsReachTheTextExport_AndAreKeptForNextTime()
        OpenTestDb()
        ' As the program does after an open: the list window is shown with its grids.
        clsGlobals.frmAll2.Show()
        clsGlobals.frmAll2.InitAllTables()
        Dim file As String = Tmp.File("refs.txt")
        Using drv As New DialogDriver
            ' Two fields picked, comma delimited, as the dialog's user does.
            drv.Handle("ExcelExport2", Sub(f)
                                           Dim clb As CheckedListBox = DialogDriver.Ctl(f, "clbColumns")
                                           DialogDriver.Ctl(f, "btnUnSelectAll").PerformClick()
                                           clb.SetItemChecked(clb.Items.IndexOf("Lastname"), True)
                                           clb.SetItemChecked(clb.Items.IndexOf("Email"), True)
                                           CType(DialogDriver.Ctl(f, "rbComma"), RadioButton).Checked = True
                                           DialogDriver.Ctl(f, "btnOK").PerformClick()
                                       End Sub)
            Assert.True(clsGlobals.frmAll2.OutputText(file, Subject.Refs, False), String.Join(" || ", Boxes.Shown))
            Assert.Empty(drv.Errors)
        End Using
        Dim Lines = IO.File.ReadAllLines(file)
        Assert.Equal("Lastname,Email", Lines(0))
        Assert.Contains("Lee,ann@example.org", Lines)
        Assert.Contains("Day,bob@example.org", Lines)

        ' The choice is kept per list and output in the database, so the dialog offers it again.
        Dim Flds() As String = Nothing
        Assert.True(clsGlobals.Dbo.GetCatFlds("Select Refs Text Export Fields", Flds, clsGlobals.Chp_ID))
        Assert.Equal({"Lastname", "Email"}, Flds)
        Using drv As New DialogDriver
            Dim Checked As String = ""
            drv.Handle("ExcelExport2", Sub(f)
                                           Checked = String.Join(",", CType(DialogDriver.Ctl(f, "clbColumns"), CheckedListBox).CheckedItems.Cast(Of String))
                                           DialogDriver.Ctl(f, "btnCancel").PerformClick()
                                       End Sub)
            ' Cancel stops the export.
            Assert.False(clsGlobals.frmAll2.OutputText(Tmp.File("refs2.txt"), Subject.Refs, False))
            Assert.Equal("Lastname,Email", Checked)
        End Using
        Assert.False(IO.File.Exists(Tmp.File("refs2.txt")))
    End Sub

    <Fact>
    Public Sub SSLogin_BuildsTheOleDbAndSqlClientConnectionStrings()
        Dim Db As New clsDbo
        clsGlobals.Pref.LocalServer = "127.0.0.1"
        clsGlobals.Pref.LocalDB = "RefNet"
        clsGlobals.Pref.DefSSServer = ""
        clsGlobals.Pref.DefDBType = "Access"
        Using drv As New DialogDriver
            ' Windows login: the local server's database is offered.
            drv.Handle("formSSLogin", Sub(f)
                                          Assert.Equal("RefNet", CType(DialogDriver.Ctl(f, "txtDatabase"), TextBox).Text)
                                          DialogDriver.Ctl(f, "btnOK").PerformClick()
                                      End Sub)
            Assert.Equal(DialogResult.OK, New formSSLogin With {.Db = Db}.ShowDialog())
            Assert.Empty(drv.Errors)
        End Using
        Assert.Equal("127.0.0.1", Db.SSServer)
        Assert.Equal("RefNet", Db.DbName)
        Assert.True(Db.SSIntegratedSecurity)
        Assert.Equal("Provider=SQLOLEDB;Server=127.0.0.1;Integrated security=SSPI;database=RefNet", Db.strCnn)
        Assert.Equal("Server=127.0.0.1;Initial Catalog=RefNet;Integrated Security=SSPI;", Db.strSSCnn)

        Using drv As New DialogDriver
            ' Sql Server login with user and password.
            drv.Handle("formSSLogin", Sub(f)
                                          CType(DialogDriver.Ctl(f, "txtDatabase"), TextBox).Text = "Refs2"
                                          CType(DialogDriver.Ctl(f, "rbSqlLogin"), RadioButton).Checked = True
                                          CType(DialogDriver.Ctl(f, "txtUsername"), TextBox).Text = "assigner"
                                          CType(DialogDriver.Ctl(f, "txtPassword"), TextBox).Text = "pw"
                                          DialogDriver.Ctl(f, "btnOK").PerformClick()
                                      End Sub)
            Assert.Equal(DialogResult.OK, New formSSLogin With {.Db = Db}.ShowDialog())
        End Using
        Assert.False(Db.SSIntegratedSecurity)
        Assert.Equal("Provider=SQLOLEDB;Server=127.0.0.1;uid=assigner;pwd=pw;database=Refs2", Db.strCnn)
        Assert.Equal("Server=127.0.0.1;Initial Catalog=Refs2;uid=assigner;pwd=pw;", Db.strSSCnn)

        ' The login opens the Sql Server database the program then opens (stubs/OleDb's file for it).
        Dim OldDir As String = Environment.GetEnvironmentVariable("REFSCHED_SQLSERVER_DIR")
        Environment.SetEnvironmentVariable("REFSCHED_SQLSERVER_DIR", Tmp.Folder)
        Try
            Db.bIsDbSqlServer = True
            Assert.True(Db.CreateDatabase(True), String.Join(" || ", Boxes.Shown))
            Db.CloseDB()
            Assert.True(Db.Open(), String.Join(" || ", Boxes.Shown))
            Db.CloseDB()
        Finally
            Environment.SetEnvironmentVariable("REFSCHED_SQLSERVER_DIR", OldDir)
        End Try
    End Sub

End Class
