Option Strict Off
Imports RSCode
Imports RefSched
Imports Xunit

''' <summary>
''' What was joined or written for RefSched, through the program's own code: the calendar
''' (clsCalendar drawing with clsBox/clsFont, game texts from clsGame.CalText) and the
''' announcement's update and delete SQL. The program's shared state (clsGlobals) is used as the
''' program uses it, on a database made in a temporary folder.
''' </summary>
<Collection("RefSched globals")>
Public Class RefSchedJoinsTests
    Implements IDisposable

    Private ReadOnly Tmp As New TempFolder
    Private ReadOnly Boxes As New MsgBoxCatcher

    Public Sub New()
        ' OpenDatabase writes the preferences; they go to the temporary folder.
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        ' With this preference on, InitKeyWords reloads the All List form's games, which needs an
        ' open database once that form has been loaded.
        clsGlobals.Pref.bAlwaysExportFullSchedules = False
        clsGlobals.Pref.InitKeyWords()
        clsGlobals.Pref.DBDir = Tmp.Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        clsGlobals.Cal.fCal.Hide()
        clsGlobals.Dbo.CloseDB()
        Boxes.Dispose()
        Tmp.Dispose()
    End Sub

    Private Sub OpenTestDb(ParamArray Sqls() As String)
        Dim Db As New clsDbo With {.DbName = Tmp.File("RefSched.mdb"), .Chp_ID = 1}
        Assert.True(Db.CreateDatabase(True), String.Join(" || ", Boxes.Shown))
        Assert.True(Db.Open(), String.Join(" || ", Boxes.Shown))
        For Each s As String In Sqls
            Db.GenNonQuerySql(s.Replace("@GameDate", Db.SqlDateTime(Now.Date.AddDays(2).AddHours(19.5))))
        Next
        Db.CloseDB()
        clsGlobals.Dbo.bIsDbSqlServer = False
        clsGlobals.Dbo.DbName = Db.DbName
        Assert.True(clsGlobals.OpenDatabase(False), String.Join(" || ", Boxes.Shown))
    End Sub

    <Fact>
    Public Sub Calendar_DrawsTheMonthAndWritesEachGameDay()
        ' Every ref position up to DBPrefs.DefMaxRefs (3) has its RS_RefGame row, Ref_ID 0 when empty.
        OpenTestDb(
            "Insert into RS_SchClubs (Chp_ID,DID,SchClubName) values (1,1,'Central')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,1,1,'Boys Var','Eagles')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,2,1,'Boys Var','Hawks')",
            "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite,GameSiteAddress) values (1,1,1,'Central Field','1 Main St')",
            "Insert into RS_Games (Chp_ID,DID,Home_ID,Visitor_ID,GameDate,NumberRefs,Status,Site_ID,HRFee,RefFee) values (1,7,1,2,@GameDate,2,'On',1,30,20)",
            "Insert into RS_RefGame (Chp_ID,Game_ID,Ref_ID,Pos,Notified,Confirmed,Paid,ReminderSent) values (1,1,0,1,'N','N','N','N')",
            "Insert into RS_RefGame (Chp_ID,Game_ID,Ref_ID,Pos,Notified,Confirmed,Paid,ReminderSent) values (1,1,0,2,'N','N','N','N')",
            "Insert into RS_RefGame (Chp_ID,Game_ID,Ref_ID,Pos,Notified,Confirmed,Paid,ReminderSent) values (1,1,0,3,'N','N','N','N')")
        Dim Day As Date = Now.Date.AddDays(2)
        Dim File As String = Tmp.File("Cal.html")

        Dim Cal As clsCalendar = clsGlobals.Cal
        Cal.IMonth = 0
        Cal.WriteCalendarHtml(File)

        Assert.Empty(Boxes.Shown)
        Dim Html As String = IO.File.ReadAllText(File)
        ' The game's day is shaded and lists the game as CalText gives it for HTML.
        Assert.Contains("<td valign='top' bgcolor='AliceBlue'><b>" & Day.Day & "</b><br /><ol><li>Game GID: 7, 07:30 PM, ", Html)
        Assert.Contains("Central Field</a></li></ol>", Html)
        Assert.Equal(1, Html.Split({"bgcolor='AliceBlue'"}, StringSplitOptions.None).Length - 1)
        ' On the drawing, the game day's box is filled, a day without games is not.
        Dim GameBox As clsBox = Cal.DayBox(Cal.IFirstDayofWeek + Day.Day - 1)
        Assert.Equal(Color.AliceBlue.ToArgb(), Cal.myBitmap.GetPixel(GameBox.ILeft + GameBox.IWid - 3, GameBox.IBottom - 3).ToArgb())
        Dim OtherBox As clsBox = Cal.DayBox(If(Day.Day = 1, Cal.IFirstDayofWeek + 1, Cal.IFirstDayofWeek))
        Assert.Equal(Color.White.ToArgb(), Cal.myBitmap.GetPixel(OtherBox.ILeft + OtherBox.IWid - 3, OtherBox.IBottom - 3).ToArgb())
    End Sub

    <Fact>
    Public Sub Announcement_IsUpdatedAndDeletedInItsTable()
        OpenTestDb(
            "Insert into RS_Announcements (DID,RefAuthor_ID,Ann_Date,Message,Ann_Hide,Chp_ID) values (1,1,'2030-01-02','Old',  'N',1)",
            "Insert into RS_Announcements (DID,RefAuthor_ID,Ann_Date,Message,Ann_Hide,Chp_ID) values (2,1,'2030-01-03','Other','N',1)")
        Dim Tbl = clsGlobals.Dbo.GetTab("Select Ann_ID from RS_Announcements Order by DID", "Ann")
        Dim Id1 As Integer = CInt(Tbl.Rows(0)(0)), Id2 As Integer = CInt(Tbl.Rows(1)(0))

        Dim A As New clsAnn With {.IAnn_ID2 = Id1, .IRefAssignerID = 3, .Ann_Date = "2030-02-01", .Ann_Message = "New's", .Ann_Hide = "Y"}
        Assert.True(A.SavetoDB())
        Tbl = clsGlobals.Dbo.GetTab("Select RefAuthor_ID, Message, Ann_Hide from RS_Announcements Where Ann_ID=" & Id1, "Ann")
        Assert.Equal(3, CInt(Tbl.Rows(0)(0)))
        Assert.Equal("New's", CStr(Tbl.Rows(0)(1)))
        Assert.Equal("Y", CStr(Tbl.Rows(0)(2)))
        ' A row is read back from its own table, and an added one finds its new ID.
        Dim B As New clsAnn
        Assert.True(B.GetFromDB(Id2))
        Assert.Equal("Other", B.Ann_Message)
        Dim C As New clsAnn With {.DID = 3, .IRefAssignerID = 1, .Ann_Date = "2030-03-01", .Ann_Message = "Added", .Ann_Hide = "N"}
        Assert.True(C.AddtoDB(False, False))
        Assert.Equal(CInt(clsGlobals.Dbo.GetTab("Select Ann_ID from RS_Announcements Where Message='Added'", "Ann").Rows(0)(0)), C.ItemID)
        Assert.True(C.RemoveFromDB(C.ItemID))

        Assert.True(A.RemoveFromDB(Id1))
        Tbl = clsGlobals.Dbo.GetTab("Select Ann_ID from RS_Announcements", "Ann")
        Assert.Equal(1, Tbl.Rows.Count)
        Assert.Equal(Id2, CInt(Tbl.Rows(0)(0)))
        Assert.Empty(Boxes.Shown)
    End Sub

End Class
