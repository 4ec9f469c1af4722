Option Strict Off
Imports RSCode
Imports RefSched
Imports Xunit

''' <summary>
''' The program's start: the program preferences (clsPrefClass) and reopening the last database
''' (modMain.OpenLastDatabase -> clsGlobals.OpenDatabase) on a file made by CreateDatabase. The
''' program's shared state (clsGlobals) is used as the program uses it; the preferences file is
''' pointed at a temporary folder so no real preferences are touched.
''' </summary>
<Collection("RefSched globals")>
Public Class RefSchedStartTests
    Implements IDisposable

    Private ReadOnly Tmp As New TempFolder
    Private ReadOnly Boxes As New MsgBoxCatcher

    Public Sub Dispose() Implements IDisposable.Dispose
        clsGlobals.Dbo.CloseDB()
        Boxes.Dispose()
        Tmp.Dispose()
    End Sub

    <Fact>
    Public Sub Preferences_WrittenAndReadBack()
        Dim P As New clsPrefClass
        ' The constructor makes the folder of its preferences file, derived from the program's path.
        Assert.True(IO.Directory.Exists(IO.Path.GetDirectoryName(P.PreferencesFile)), P.PreferencesFile)

        P.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        P.InitKeyWords()
        P.DefDB = "RefNet"
        P.DefDBType = "SS"
        P.DefSSServer = "LOCALHOST\SQLEXPRESS"
        P.DBDir = Tmp.Folder
        P.RefExDir = Tmp.File("Refs")
        P.ExcelExt = "xlsx"
        P.bUseGmail = False
        P.EmailServer = "127.0.0.1"
        P.intEmailPort = 2525
        P.AssignersEmailAddr = "assigner@example.org"
        P.EmailPassword = "pw1"
        P.Display_mmddyy_Date = "yy/MM/dd"
        P.bExportSelectItems = True
        P.bAutoEmailAllOff = True
        P.bAlwaysWriteSchedules = False
        P.bTextFilesAsHtml = False
        P.Write()
        ' The file holds the email password, so only its owner may read it.
        Dim Stat As New Diagnostics.ProcessStartInfo("stat", "-c %a """ & P.PreferencesFile & """") With {.RedirectStandardOutput = True, .UseShellExecute = False}
        Assert.Equal("600", Diagnostics.Process.Start(Stat).StandardOutput.ReadToEnd().Trim())

        Dim Q As New clsPrefClass
        Q.PreferencesFile = P.PreferencesFile
        Q.InitKeyWords()
        Q.Read()
        Assert.Equal("RefNet", Q.DefDB)
        Assert.Equal("SS", Q.DefDBType)
        Assert.Equal("LOCALHOST\SQLEXPRESS", Q.DefSSServer)
        Assert.Equal(Tmp.Folder, Q.DBDir)
        Assert.Equal(P.RefExDir, Q.RefExDir)
        Assert.Equal("xlsx", Q.ExcelExt)
        Assert.False(Q.bUseGmail)
        Assert.Equal("127.0.0.1", Q.EmailServer)
        Assert.Equal(2525, Q.intEmailPort)
        Assert.Equal("assigner@example.org", Q.AssignersEmailAddr)
        Assert.Equal("pw1", Q.EmailPassword)
        Assert.Equal("yy/MM/dd", Q.Display_mmddyy_Date)
        Assert.True(Q.bExportSelectItems)
        Assert.True(Q.bAutoEmailAllOff)
        Assert.True(Q.bPreferencesFileExists)
        ' The exports read the program-wide copies of these two.
        Assert.False(clsGlobals.bAlwaysWriteSchedules)
        Assert.False(clsGlobals.bTextFilesAsHtml)
        clsGlobals.bAlwaysWriteSchedules = True : clsGlobals.bTextFilesAsHtml = True
        ' A value with "=" in it is read back whole.
        P.EmailPassword = "pa=ss"
        P.Write()
        Q.Read()
        Assert.Equal("pa=ss", Q.EmailPassword)
        Assert.DoesNotContain(Boxes.Shown, Function(b) b.Contains("Preferences File"))
    End Sub

    <Fact>
    Public Sub FirstStart_WithoutAPreferencesFile_MakesTheDefaultFolders()
        With clsGlobals.Pref
            .PreferencesFile = Tmp.File("RefSched_Preferences.txt")
            .bPreferencesFileExists = False
            .DBDir = "" : .RefExDir = "" : .TeamExDir = "" : .SiteExDir = ""
        End With
        ' The start opens Program Preferences, filled in with the default folders; its OK is clicked.
        Using drv As New DialogDriver
            drv.Handle("formPreferencesProg", Sub(f) DialogDriver.Ctl(f, "btnOK").PerformClick())
            modMain.ReadPreferences()
            Assert.Empty(drv.Errors)
        End Using
        Dim Root As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/RefScheduler\"
        With clsGlobals.Pref
            Assert.Equal({Root & "Databases", Root & "RefSchedule", Root & "TeamSchedule", Root & "SiteSchedule"}, { .DBDir, .RefExDir, .TeamExDir, .SiteExDir})
            Assert.All({ .DBDir, .RefExDir, .TeamExDir, .SiteExDir}, Sub(d) Assert.True(IO.Directory.Exists(d), d))
            Assert.True(IO.File.Exists(.PreferencesFile))
        End With
        Assert.Contains("Folders Created|Folders have been created or already exist.", Boxes.Shown)
    End Sub

    <Fact>
    Public Sub Start_ReopensLastDatabase_LoadingEveryCollection()
        Dim file As String = Tmp.File("RefSched.mdb")
        Dim db As New clsDbo With {.DbName = file, .Chp_ID = 1}
        Assert.True(db.CreateDatabase(True), String.Join(" || ", Boxes.Shown))
        Assert.True(db.Open(), String.Join(" || ", Boxes.Shown))
        For Each s As String In {
            "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Email) values (1,1,'Ann','Lee','Y','ann@example.org')",
            "Insert into RS_SchClubs (Chp_ID,DID,SchClubName) values (1,1,'Central')",
            "Insert into RS_Leagues (Chp_ID,DID,League,Ref1Fee,Ref2Fee) values (1,1,'Boys Var',30,20)",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,1,1,'Boys Var','Eagles')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,2,1,'Boys Var','Hawks')",
            "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite,GameSiteAddress) values (1,1,1,'Central Field','1 Main St')",
            "Insert into RS_Games (Chp_ID,DID,Home_ID,Visitor_ID,GameDate,NumberRefs,Status,Site_ID,HRFee,RefFee) values (1,1,1,2,#03/05/2030 07:30 PM#,2,'Scheduled',1,30,20)",
            "Insert into RS_RefGame (Chp_ID,Game_ID,Ref_ID,Pos,Notified,Confirmed,Paid,ReminderSent) values (1,1,1,1,'N','N','N','N')",
            "Insert into RS_Players (Chp_ID,DID,Team_ID,SchClub_ID,Firstname,Lastname,ActiveFlag) values (1,1,1,1,'Pat','Kim','Y')",
            "Insert into RS_Videos (Chp_ID,DID,Title,Url) values (1,1,'Offside','https://example.org/v')"}
            db.GenNonQuerySql(s)
        Next
        db.CloseDB()
        Assert.Empty(Boxes.Shown)

        ' OpenDatabase writes the preferences; they go to the temporary folder.
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        clsGlobals.Pref.InitKeyWords()
        ' InitKeyWords also resets the list window's game filters if an earlier test loaded it.
        Boxes.Shown.Clear()

        ' A last database that is gone: the start opens none.
        clsGlobals.Pref.DefDB = Tmp.File("Gone.mdb")
        clsGlobals.Pref.DefDBType = "Access"
        modMain.OpenLastDatabase()
        Assert.False(clsGlobals.Dbo.bDBOpen)
        Assert.Empty(Boxes.Shown)

        clsGlobals.Pref.DefDB = file
        modMain.OpenLastDatabase()
        Assert.True(clsGlobals.Dbo.bDBOpen, String.Join(" || ", Boxes.Shown))
        Assert.Equal(file, clsGlobals.Dbo.DbName)
        Assert.Equal("1", clsGlobals.Chapter_Code)

        ' Each collection holds its placeholder item 0 and the row of the file.
        Assert.Equal(2, clsGlobals.XRefs.oItems.Count)
        Assert.Equal(2, clsGlobals.XSchClubs.oItems.Count)
        Assert.Equal(2, clsGlobals.XLeagues.oItems.Count)
        Assert.Equal(3, clsGlobals.XTeams.oItems.Count)
        Assert.Equal(2, clsGlobals.XSites.oItems.Count)
        Assert.Equal(2, clsGlobals.XGames.oItems.Count)
        Assert.True(clsGlobals.XAsss.oItems.Count > 1)
        Assert.Equal(2, clsGlobals.XPlayers.oItems.Count)
        Assert.Equal(2, clsGlobals.XVideos.oItems.Count)
        Dim R As clsRef = Nothing
        clsGlobals.XRefs.FindItemWithText("Lee, Ann", R)
        Assert.Equal("ann@example.org", R.Email)

        ' The open is kept as the last database for the next start.
        Dim Q As New clsPrefClass With {.PreferencesFile = clsGlobals.Pref.PreferencesFile}
        Q.InitKeyWords()
        Q.Read()
        Assert.Equal(file, Q.DefDB)
        Assert.Equal("Access", Q.DefDBType)
        Assert.Empty(Boxes.Shown)
    End Sub

End Class
