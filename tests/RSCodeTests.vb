Option Strict Off
Imports RSCode
Imports Xunit

''' <summary>
''' RefSched's data layer, RSCode.clsDbo, on real Access (Jet) files: each test creates its own
''' database through the code's own CreateDatabase and Open. The message boxes the code shows are
''' closed and kept by a MsgBoxCatcher.
''' </summary>
Public Class RSCodeTests
    Implements IDisposable

    ''' <summary>
    ''' Disposed last in Dispose, after every opened database has been closed, so the files in the
    ''' folder are no longer held by a connection.
    ''' </summary>
    Private ReadOnly Tmp As New TempFolder
    ''' <summary>
    ''' Created lazily by NewDb. Each test calls NewDb before anything else, so the catcher exists
    ''' before the first box can appear. It stays Nothing only if NewDb never ran, which is why
    ''' Dispose uses ?. on it.
    ''' </summary>
    Private Boxes As MsgBoxCatcher
    ''' <summary>
    ''' Every clsDbo a test opens is added here, so Dispose can close it even when an assertion
    ''' fails halfway through a test.
    ''' </summary>
    Private ReadOnly Opened As New List(Of clsDbo)

    ' A version 2 database as RefSched wrote it before the RS_ prefix, with some rows.
    Private Const OldV2 As String =
        "CREATE TABLE Version (VersionNumber int)
Insert into Version (VersionNumber) values (2)
CREATE TABLE Refs (Ref_ID AUTOINCREMENT PRIMARY KEY, Firstname varchar(50), Lastname varchar(50), StreetAddr varchar(50), City varchar(50), State varchar(50), Zip varchar(50), HomePhone varchar(15), WorkPhone varchar(15), CellPhone varchar(15), StartDate DateTime, ActiveFlag varchar(1), Class varchar(25), DuesPaid varchar(1), FeesOwed Double, FeesDue Double, MeetingsAttended int, RulesIntAttended varchar(1), Email varchar(100), InternetDisplayPrivilege int, InternetPassword varchar(25))
CREATE TABLE SchClubs (SchClub_ID AUTOINCREMENT PRIMARY KEY, SchClubName varchar(100), StreetAddr varchar(50), City varchar(50), State varchar(50), Zip varchar(50), Phone varchar(15), ADFirstname varchar(50), ADLastname varchar(50), ADPhone varchar(15), ADCellPhone varchar(15), Email varchar(100), SchoolType varchar(50), Loc1 varchar(50), Loc1Directions Memo, Loc2 varchar(50), Loc2Directions Memo, Loc3 varchar(50), Loc3Directions Memo)
CREATE TABLE Teams (Team_ID AUTOINCREMENT PRIMARY KEY, SchClub_ID int, TeamName varchar(50), AgeGroup varchar(50), Class varchar(25), CoachFirstname varchar(50), CoachLastname varchar(50), CoachHomePhone varchar(15), CoachWorkPhone varchar(15), CoachCellPhone varchar(15), CoachEmail varchar(50))
CREATE TABLE Games (Game_ID AUTOINCREMENT PRIMARY KEY, Home_ID int, Visitor_ID int, GameDate DateTime, NumberRefs int, Status varchar(50), Location varchar(50), Score varchar(50), Winner varchar(50), Comments varchar(100), HRFee Double, RefFee Double)
CREATE TABLE RefGame (Game_ID int, Ref_ID int, Pos int)
CREATE TABLE Preferences (Pre_ID AUTOINCREMENT PRIMARY KEY, KeyName varchar(50), Valu varchar(100))
CREATE TABLE UnAvailableDays (Ref_ID int, UnAvailableDay DateTime)
Insert into Refs (Firstname,Lastname) values ('Ann','Lee')
Insert into Refs (Firstname,Lastname) values ('Bob','Day')
Insert into SchClubs (SchClubName,SchoolType,Loc1,Loc1Directions,Loc2) values ('Central','High','Central Field','Main St','Gym')
Insert into SchClubs (SchClubName,SchoolType,Loc1) values ('North','Middle','O''Neil Park')
Insert into Teams (SchClub_ID,TeamName) values (1,'Boys')
Insert into Teams (SchClub_ID,TeamName) values (2,'Girls')
Insert into Teams (SchClub_ID,TeamName) values (1,'Girls')
Insert into Games (Home_ID,Visitor_ID,GameDate,NumberRefs,Location,HRFee,RefFee) values (1,2,#03/05/24 07:30 PM#,2,'Gym',30,20)
Insert into Games (Home_ID,Visitor_ID,GameDate,NumberRefs,Location,HRFee,RefFee) values (2,3,#03/06/24#,2,'Elsewhere',30,20)
Insert into RefGame (Game_ID,Ref_ID,Pos) values (1,1,1)
Insert into RefGame (Game_ID,Ref_ID,Pos) values (1,2,2)
Insert into Preferences (KeyName,Valu) values ('DefHRFee','35')
Insert into Preferences (KeyName,Valu) values ('DefRefFee','25')
Insert into UnAvailableDays (Ref_ID,UnAvailableDay) values (1,#03/07/24#)"

    ''' <summary>A new empty database made and opened by CreateDatabase(True) and Open, as Access.</summary>
    Private Function NewDb(Optional name As String = "RefSched.mdb") As clsDbo
        ' Only the first call creates the catcher. The upgrade test calls NewDb twice in effect,
        ' and both databases share this one list of shown boxes.
        If Boxes Is Nothing Then Boxes = New MsgBoxCatcher
        ' Chp_ID 1 is the chapter that the per-chapter calls (ReadDb, WriteDb and the
        ' preference-based upgrade steps) work against.
        Dim db As New clsDbo With {.DbName = Tmp.File(name), .Chp_ID = 1}
        ' The database is added before the asserts, so a failed CreateDatabase or Open is still
        ' closed in Dispose.
        Opened.Add(db)
        ' Shown() is passed as the failure message, so a false result reports the texts of the
        ' boxes the code displayed.
        Assert.True(db.CreateDatabase(True), Shown())
        Assert.True(db.Open(), Shown())
        Return db
    End Function

    Private Function Shown() As String
        ' Each captured box text is joined with " || " so that several boxes stay readable in one
        ' assertion message.
        Return String.Join(" || ", Boxes.Shown)
    End Function

    ' Every row of a query through GetTab: fields joined by "|", rows by " / ", NULL as NULL.
    Private Function Tab(db As clsDbo, sql As String) As String
        ' GetTab returns Nothing when the statement fails, as the error test shows. The helper
        ' throws at once, with the box texts, rather than failing later on a null table.
        Dim t As DataTable = db.GetTab(sql, "T")
        If t Is Nothing Then Throw New Exception("GetTab failed: " & Shown())
        ' Example: rows (1,"") and (2,"Ann") give "1| / 2|Ann". An empty string leaves nothing
        ' between the bars, while a NULL prints as NULL, so the two can be told apart.
        Return String.Join(" / ", t.Rows.Cast(Of DataRow).Select(
            Function(r) String.Join("|", r.ItemArray.Select(Function(v) If(IsDBNull(v), "NULL", v.ToString())))))
    End Function

    ' The RS_ tables of the file (it is an SQLite file; sqlite_master lists its tables).
    Private Function Tables(db As clsDbo) As String()
        ' Names are sorted ordinally, so expected arrays must be in ordinal order. The like 'RS%'
        ' filter keeps only names beginning with RS. If no table matches, the result is one empty
        ' string.
        Return Tab(db, "Select name from sqlite_master where type='table' and name like 'RS%'").Split({" / "}, StringSplitOptions.None).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function

    Private Function Columns(db As clsDbo, table As String) As String
        ' "where 1=0" returns no rows, but the DataTable still carries the column schema. Names
        ' are lowercased and sorted so comparisons ignore case and column order.
        Return String.Join(",", db.GetTab("Select * from " & table & " where 1=0", table).Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName.ToLower()).OrderBy(Function(s) s))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Each CloseDB has its own Try, so one failing close does not stop the rest or hide the
        ' test's own failure.
        For Each db In Opened
            Try
                db.CloseDB()
            Catch
            End Try
        Next
        Try
            Boxes?.Dispose()
        Catch
        End Try
        Tmp.Dispose()
    End Sub

    <Fact>
    Public Sub CreateDatabase_AccessFileHoldsTheVersion25Tables()
        Dim db = NewDb()
        ' These are the sixteen RS_ tables in ordinal order, the order Tables returns.
        Assert.Equal({"RS_Announcements", "RS_Blocks", "RS_Chapters", "RS_DistTime", "RS_Games", "RS_Leagues", "RS_Players", "RS_Preferences",
                      "RS_RefGame", "RS_Refs", "RS_SchClubs", "RS_Sites", "RS_Teams", "RS_UnAvailableDays", "RS_Version", "RS_Videos"}, Tables(db))
        Assert.Equal(25, db.DBVersion)
        Assert.Equal("25", Tab(db, "Select VersionNumber from RS_Version"))
        ' A new file holds one chapter row: its first two columns are 1 and the remaining nine are
        ' 0.
        Assert.Equal("1|1|0|0|0|0|0|0|0|0|0", Tab(db, "Select * from RS_Chapters"))
        ' Keys count up by themselves; text columns take empty strings, Chp_ID is required.
        db.GenNonQuerySql("Insert into RS_Refs (Chp_ID,Firstname) values (1,'')")
        db.GenNonQuerySql("Insert into RS_Refs (Chp_ID,Firstname) values (1,'Ann')")
        Assert.Equal("1| / 2|Ann", Tab(db, "Select Ref_ID,Firstname from RS_Refs order by Ref_ID"))
        Assert.Empty(Boxes.Shown)
        ' Without Chp_ID the insert fails. GenNonQuerySql then returns 0 instead of throwing and
        ' shows a single box whose text begins "Sql Error.".
        Assert.Equal(0, db.GenNonQuerySql("Insert into RS_Refs (Firstname) values ('NoChapter')"))
        Assert.StartsWith("Sql Error.|Error in sql command: ", Boxes.Shown.Single())
        ' The file is closed first, so the refusal below comes from the file already existing, not
        ' from an open connection.
        db.CloseDB()

        ' A second database on the same file is refused with the code's message.
        Dim db2 As New clsDbo With {.DbName = db.DbName}
        ' db2 is not added to Opened, because it never opens anything.
        Assert.False(db2.CreateDatabase(True))
        Assert.StartsWith("|CreateDatabase Problem: ", Boxes.Shown.Last())
    End Sub

    <Fact>
    Public Sub Open_ChecksTheVersion_AndAddsAMissingUnAvailableDaysTable()
        Dim db = NewDb()
        ' Raising the stored version past 25 makes the next Open refuse the file with the
        ' newer-version message.
        db.GenNonQuerySql("Update RS_Version Set VersionNumber=26")
        db.CloseDB()
        Assert.False(db.Open())
        Assert.Equal("Database is a newer Version than this software|Database is a Higher Version than what was expected.", Shown())

        ' The version is restored and the table dropped, so the next Open must recreate
        ' RS_UnAvailableDays rather than stop on the version.
        db.GenNonQuerySql("Update RS_Version Set VersionNumber=25")
        db.GenNonQuerySql("Drop Table RS_UnAvailableDays")
        db.CloseDB()
        Assert.True(db.Open(), Shown())
        ' The file's name alone, split from a Linux path too.
        Assert.Equal(IO.Path.GetFileName(db.DbName), db.FileName)
        Assert.Equal("chp_id,endtime,multiday,partialday,ref_id,starttime,uadayend,unavailableday", Columns(db, "RS_UnAvailableDays"))
        ' The failed probe shows GenGetReader's own message before the table is added.
        Assert.Equal(2, Boxes.Shown.Count)
        Assert.StartsWith("|Error in sql command: ", Boxes.Shown(1))

        ' With no version table at all, Open rejects the file as not a Ref Scheduler database,
        ' adding exactly one more box.
        db.GenNonQuerySql("Drop Table RS_Version")
        db.CloseDB()
        Assert.False(db.Open())
        Assert.Equal("Database is not a Ref Scheduler Database|Database has no 'Version' or 'RS_Version' table." & vbCrLf & vbCrLf & "Database is not a Ref Scheduler Database.", Boxes.Shown.Last())
        Assert.Equal(3, Boxes.Shown.Count)
    End Sub

    <Fact>
    Public Sub Open_UpgradesAVersion2DatabaseStepByStepTo25()
        ' The new file serves as the reference: the upgraded file must end up with its tables and
        ' columns.
        Dim created = NewDb("New.mdb")
        Dim path = Tmp.File("Old.mdb")
        Dim cat As New ADOX.Catalog
        ' ADOX creates an empty Jet 4.0 file, so the old schema can be loaded into a file
        ' CreateDatabase never touched.
        cat.Create("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & path)
        Dim db As New clsDbo With {.DbName = path, .Chp_ID = 1}
        Opened.Add(db)
        ' The file is loaded through OpenDB. Open, which is under test, runs only once the version
        ' 2 tables and rows are in place.
        Assert.True(db.OpenDB())
        ' The split accepts both CRLF and LF, so the constant works whatever line endings the
        ' source has. Each line is one statement, because GenNonQuerySql runs one at a time.
        For Each s In OldV2.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            db.GenNonQuerySql(s)
        Next
        db.CloseDB()
        ' No boxes here shows that every statement of the old schema ran.
        Assert.Empty(Boxes.Shown)

        ' This single Open call must carry the file from version 2 to 25 without showing any box.
        Assert.True(db.Open(), Shown())
        Assert.Empty(Boxes.Shown)
        Assert.Equal(25, db.DBVersion)
        Assert.Equal("25", Tab(db, "Select VersionNumber from RS_Version"))
        ' Renamed tables and columns, and every table with the columns a new database has.
        Assert.Equal(Tables(created), Tables(db))
        For Each t In Tables(created)
            Assert.Equal(t & ":" & Columns(created, t), t & ":" & Columns(db, t))
        Next
        ' Step 7: school locations became sites, and games link to the site named by their location.
        Assert.Equal("1|1|Central Field|Main St|1 / 2|1|Gym||2 / 3|2|O'Neil Park||3", Tab(db, "Select Site_ID,SchClub_ID,GameSite,GameSiteAddress,DID from RS_Sites order by Site_ID"))
        ' Game 1's location 'Gym' matches site 2. Game 2's 'Elsewhere' matches no site, so its
        ' Site_ID stays NULL.
        Assert.Equal("1|2 / 2|NULL", Tab(db, "Select Game_ID,Site_ID from RS_Games order by Game_ID"))
        Assert.Equal("1|High|1|1 / 2|Middle|1|2", Tab(db, "Select SchClub_ID,SchClubType,Chp_ID,DID from RS_SchClubs order by SchClub_ID"))
        ' Step 14: the old team name is the type, nicknames are empty.
        Assert.Equal("1|Boys| / 2|Girls| / 3|Girls|", Tab(db, "Select Team_ID,TeamType,NickName from RS_Teams order by Team_ID"))
        ' Step 18: one league per chapter and team type, fees from the chapter's preferences.
        Assert.Equal("1|Boys|35|25|1 / 2|Girls|35|25|1", Tab(db, "Select DID,League,Ref1Fee,Ref2Fee,Chp_ID from RS_Leagues order by DID"))
        ' Step 21: the head referee (Pos 1) is paid the game's HRFee, the others its RefFee.
        Assert.Equal("1|30 / 2|20", Tab(db, "Select Pos,Pay from RS_RefGame order by Pos"))
        ' Steps 13 and 18: the chapter's counters hold the highest DIDs.
        Assert.Equal("2|2|3|3|2|0|2", Tab(db, "Select RefDID,SchClubDID,TeamDID,SiteDID,GameDID,AnnDID,LeagueDID from RS_Chapters"))
        Assert.Equal("1|1|0|0", Tab(db, "Select Ref_ID,Chp_ID,PartialDay,MultiDay from RS_UnAvailableDays"))
    End Sub

    <Fact>
    Public Sub RunSql_GivesCountsRowsAndValues_AndAFailingStatementShowsItsMessage()
        Dim db = NewDb()
        Assert.Equal(1, db.GenNonQuerySql("Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname) values (1,5,'Ann','Lee')"))
        Assert.Equal(1, db.GenNonQuerySql("Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname) values (1,6,'Bob','Day')"))
        ' The return value is the number of rows affected: both of chapter 1's refs.
        Assert.Equal(2, db.GenNonQuerySql("Update RS_Refs Set ActiveFlag='Y' where Chp_ID=1"))
        ' Access joins text with +; the alias lets the reader be indexed by name.
        Dim dr = db.GenGetReader("Select (Lastname + ', ' + Firstname) as FullName, DID from RS_Refs order by DID")
        Assert.True(dr.HasRows)
        Assert.True(dr.Read())
        Assert.Equal("Lee, Ann", dr("FullName"))
        Assert.True(dr.Read())
        Assert.Equal(6, CInt(dr.GetValue(1)))
        Assert.False(dr.Read())
        dr.Close()
        Assert.Equal("5|Lee|Y / 6|Day|Y", Tab(db, "Select DID,Lastname,ActiveFlag from RS_Refs order by DID"))
        Dim s As String = "", i As Integer = -1
        ' Both outputs take the first column of the first row: with rows sorted by DID descending,
        ' s is "6" and i is 6.
        Assert.True(db.GetSingleValueOrFirst("Select DID,Lastname from RS_Refs order by DID desc", s, i))
        Assert.Equal("6/6", s & "/" & i)
        ' A non-numeric first value sets only the string; i keeps the 6 from the previous call.
        Assert.True(db.GetSingleValueOrFirst("Select Lastname from RS_Refs where DID=5", s, i))
        Assert.Equal("Lee/6", s & "/" & i)
        ' With no rows the call returns False and leaves both outputs as they were.
        Assert.False(db.GetSingleValueOrFirst("Select Lastname from RS_Refs where DID=7", s, i))
        Assert.Equal("Lee/6", s & "/" & i)
        Assert.Empty(Boxes.Shown)

        Assert.Equal(0, db.GenNonQuerySql("Update NoSuchTable Set X=1"))
        Assert.Null(db.GenGetReader("Select * from NoSuchTable"))
        Assert.Null(db.GetTab("Select * from NoSuchTable", "T"))
        Assert.False(db.GetSingleValueOrFirst("Select * from NoSuchTable", s, i))
        ' The four failing calls together show five boxes. Only the first, from GenNonQuerySql,
        ' begins "Sql Error."; the others begin with an empty part before the bar.
        Assert.Equal(5, Boxes.Shown.Count)
        Assert.StartsWith("Sql Error.|Error in sql command: ", Boxes.Shown(0))
        Assert.All(Boxes.Shown.Skip(1), Sub(m) Assert.StartsWith("|Error in sql command: ", m))
    End Sub

    <Fact>
    Public Sub Preferences_WriteDbInsertsThenUpdates_ReadDbPerChapterWithDefault()
        Dim db = NewDb()
        ' With no stored row, ReadDb returns the default it was given.
        Assert.Equal("30", db.ReadDb("DefHRFee", "30"))
        Assert.True(db.WriteDb("DefHRFee", "35"))
        ' The second write updates the existing row instead of adding one, and the quote is stored
        ' intact.
        Assert.True(db.WriteDb("DefHRFee", "O'Neil"))
        Assert.Equal("O'Neil", db.ReadDb("DefHRFee", "30"))
        ' Preferences are kept per chapter, so chapter 2 does not see chapter 1's value and falls
        ' back to the default.
        db.Chp_ID = 2
        Assert.Equal("30", db.ReadDb("DefHRFee", "30"))
        Assert.True(db.WriteDb("DefHRFee", "40"))
        ' The result is one row per chapter and key, and no duplicate from the repeated write.
        Assert.Equal("1|DefHRFee|O'Neil / 2|DefHRFee|40", Tab(db, "Select Chp_ID,KeyName,Valu from RS_Preferences order by Chp_ID"))
        ' A stored NULL reads as an empty string, not as the default.
        db.GenNonQuerySql("Insert into RS_Preferences (Chp_ID,KeyName) values (2,'Blank')")
        Assert.Equal("", db.ReadDb("Blank", "x"))
        Assert.Empty(Boxes.Shown)
    End Sub

    <Fact>
    Public Sub SetMaxDIDs_StoresEachChaptersHighestDIDs()
        Dim db = NewDb()
        ' The second chapter row must exist for SetMaxDIDs to fill its counters.
        db.GenNonQuerySql("Insert into RS_Chapters (Chapter_Code) values ('2')")
        ' Worked: chapter 1's refs 3 and 40 give RefDID 40 and chapter 2's ref gives 7. Tables
        ' with no rows for a chapter give 0.
        For Each v In {"RS_Refs|1|3", "RS_Refs|1|40", "RS_Refs|2|7", "RS_Teams|2|4", "RS_Players|1|9", "RS_Leagues|1|2"}
            Dim p = v.Split("|"c)
            db.GenNonQuerySql("Insert into " & p(0) & " (Chp_ID,DID) values (" & p(1) & "," & p(2) & ")")
        Next
        db.SetMaxDIDs()
        Assert.Equal("1|40|0|0|0|0|0|9|2 / 2|7|0|4|0|0|0|0|0",
                     Tab(db, "Select Chp_ID,RefDID,SchClubDID,TeamDID,SiteDID,GameDID,AnnDID,PlayerDID,LeagueDID from RS_Chapters order by Chp_ID"))
        ' GetMaxDID returns text, "0" when the chapter has no rows in the table.
        Assert.Equal("0", db.GetMaxDID("RS_Games", 1))
        Assert.Equal("4", db.GetMaxDID("RS_Teams", 2))
        Assert.Empty(Boxes.Shown)
    End Sub

    <Fact>
    Public Sub Photos_AreSavedAsPngAndReadBack_TooShortOnesAsNull()
        Dim db = NewDb()
        db.GenNonQuerySql("Insert into RS_Refs (Chp_ID,DID) values (1,1)")
        db.GenNonQuerySql("Insert into RS_Players (Chp_ID,DID) values (1,1)")
        ' A small bitmap with one red pixel lets the round trip be checked at pixel level; PNG
        ' keeps colours exactly.
        Dim bmp As New Bitmap(4, 3)
        bmp.SetPixel(2, 1, Color.Red)
        Dim img As Image = bmp
        ' The second argument picks the table (1 RS_Refs, 2 RS_Players, as the queries below read
        ' them) and the third is the row's DID.
        db.SaveImageToDatabase(img, 1, 1)
        Dim back As Bitmap = db.GetImageFromDatabase(1, 1)
        Assert.Equal(New Size(4, 3), back.Size)
        Assert.Equal(Color.Red.ToArgb(), back.GetPixel(2, 1).ToArgb())
        ' The PNG plus the one byte the ReDim adds.
        Assert.Equal((clsDbo.ImageToByte(bmp).Length + 1).ToString(), Tab(db, "Select Image_Size from RS_Refs"))

        Dim one() As Byte = {7}
        ' A one-byte array is stored as NULL content, but its size of 1 is still recorded.
        db.SaveImageToDatabase(one, 2, 1)
        Assert.Equal("NULL|1", Tab(db, "Select Image_Content,Image_Size from RS_Players"))
        Assert.Null(db.GetImageFromDatabase(2, 1))
        ' There is no ref with DID 0, so no image comes back.
        Assert.Null(db.GetImageFromDatabase(1, 0))
        Assert.Empty(Boxes.Shown)
    End Sub

    <Fact>
    Public Sub SqlHelpers_TextAndNullExpressionsGiveAccessValues()
        Dim db = NewDb()
        For Each s In {"Insert into RS_SchClubs (Chp_ID,SchClubName) values (1,'Central')",
                       "Insert into RS_Teams (Chp_ID,SchClub_ID,TeamType,NickName) values (1,1,'Boys','Hawks')",
                       "Insert into RS_Teams (Chp_ID,SchClub_ID,TeamType) values (1,1,'Girls')",
                       "Insert into RS_Teams (Chp_ID,SchClub_ID,TeamType,NickName) values (1,1,'Boys','')",
                       "Insert into RS_Sites (Chp_ID,SchClub_ID,GameSite) values (1,1,'Gym')",
                       "Insert into RS_Games (Chp_ID,Home_ID,Site_ID) values (1,1,0)",
                       "Insert into RS_Games (Chp_ID,Home_ID,Site_ID) values (1,3,1)",
                       "Insert into RS_Games (Chp_ID,Home_ID,Site_ID) values (1,2,1)",
                       "Insert into RS_Games (Chp_ID,Home_ID,Site_ID) values (1,0,0)"}
            db.GenNonQuerySql(s)
        Next
        ' Worked on Central's team "Boys" nicknamed "Hawks": (2,2) gives "Central;Boys;Hawks",
        ' (1,1) "Hawks", (1,2) "Boys;Hawks" and (2,1) "Central;Hawks". A NULL nickname turns most
        ' forms into "None", except (1,1), which falls back to the type.
        Dim sql = "Select " & db.SqlTeamName("S1", "T1", 2, 2) & " as A," & db.SqlTeamName("S1", "T1", 1, 1) & " as B," &
            db.SqlTeamName("S1", "T1", 1, 2) & " as C," & db.SqlTeamName("S1", "T1", 2, 1) & " as D,"
        ' With bDoImport set, (1,1) gives the full school;type;nick form. The flag is cleared
        ' straight after, so only column E uses it.
        db.bDoImport = True
        sql &= db.SqlTeamName("S1", "T1", 1, 1) & " as E,"
        db.bDoImport = False
        ' A Site_ID of 0 reads as HomeTeamSite. SqlNvl replaces only NULL, so game 2's empty
        ' nickname stays empty. SqlCase's arrays are used from index 1, with index 0 left empty.
        sql &= db.SqlGameSiteName() & " as GameSite," & db.SqlNvl("T1.NickName", "'-'", "Nick") & "," & db.SqlInt2String("G.Game_ID") & " as Id," &
            db.SqlUpper() & "(S1.SchClubName) as U," & db.SqlLower() & "(T1.TeamType) as L," &
            db.SqlCase(2, {"", "G.Game_ID=1", "G.Game_ID=2"}, {"", "'one'", "'two'"}, "'other'") & " as K" &
            " from ((RS_Games G left join RS_Teams T1 on G.Home_ID=T1.Team_ID) left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID)" &
            " left join RS_Sites Si on G.Site_ID=Si.Site_ID order by G.Game_ID"
        Assert.Equal({"Central;Boys;Hawks|Hawks|Boys;Hawks|Central;Hawks|Central;Boys;Hawks|HomeTeamSite|Hawks|1|CENTRAL|boys|one",
                      "Central;Boys;|Boys|Boys;|Central;|Central;Boys;|Gym||2|CENTRAL|boys|two",
                      "None|Girls|None|None|None|Gym|-|3|CENTRAL|girls|NULL",
                      "None|None|None|None|None|HomeTeamSite|-|4|NULL|NULL|NULL"}, Tab(db, sql).Split({" / "}, StringSplitOptions.None))
        ' Only team 2 counts: team 3's nickname is an empty string, not NULL.
        Assert.Equal("1", Tab(db, "Select Count(*) from RS_Teams where " & db.SqlIsNull("NickName")))
        Assert.Empty(Boxes.Shown)
    End Sub

    <Fact>
    Public Sub SqlHelpers_DatesTimesAndMoneyGiveAccessValues()
        Dim db = NewDb()
        db.GenNonQuerySql("Insert into RS_Games (Chp_ID,GameDate,HRFee,RefFee) values (1," & db.SqlDateTime(#3/5/2024 7:30 PM#) & ",1234.5,0.5)")
        db.GenNonQuerySql("Insert into RS_Games (Chp_ID,GameDate,HRFee,RefFee) values (1," & db.SqlDateTime(#3/5/2024 9:00 AM#) & ",40,12345.678)")
        db.GenNonQuerySql("Insert into RS_Games (Chp_ID,GameDate) values (1," & db.SqlDate(#3/6/2024#) & ")")
        For Each s In {"1,'08:00 PM'", "2,'10:00 AM'", "3,NULL"}
            db.GenNonQuerySql("Insert into RS_Refs (Chp_ID,DID,TimeAvailable) values (1," & s & ")")
        Next

        Dim sql = "Select " & db.SqlFormatDate("GameDate", 1) & " as D1," & db.SqlFormatDate("GameDate", 3) & " as T from RS_Games order by GameDate"
        ' Sorted by GameDate: format 1 gives mm/dd/yy and format 3 a lower-case 12-hour time. The
        ' date-only game on the 6th shows 12:00 am.
        Assert.Equal("03/05/24|09:00 am / 03/05/24|07:30 pm / 03/06/24|12:00 am", Tab(db, sql))
        ' Display_mmddyy changes format 2, so 5 March prints day first.
        db.Display_mmddyy = "dd/MM/yyyy"
        Assert.Equal("05/03/2024", Tab(db, "Select " & db.SqlFormatDate("GameDate", 2) & " from RS_Games where RefFee=0.5"))
        ' SqlCurrency(True) matches VB's local Currency format, while False gives 1,234.50.
        ' SqlFormatDbl(…,1) drops the leading zero (.50) and rounds 12345.678 to 12345.68 with no
        ' separator.
        Assert.Equal(Format(1234.5, "Currency") & "|1,234.50|.50 / " & Format(40, "Currency") & "|40.00|12345.68",
                     Tab(db, "Select " & db.SqlCurrency("HRFee", True) & "," & db.SqlCurrency("HRFee", False) & "," & db.SqlFormatDbl("RefFee", 1) & " from RS_Games where HRFee>0 order by HRFee desc"))

        ' SqlDate is midnight: from the 5th up to the 6th (exclusive) holds only the two games on
        ' the 5th, while between includes the midnight game on the 6th, giving 3.
        Assert.Equal("2", Tab(db, "Select Count(*) from RS_Games where GameDate >= " & db.SqlDate(#3/5/2024#) & " and GameDate < " & db.SqlDate(#3/6/2024#)))
        Assert.Equal("3", Tab(db, "Select Count(*) from RS_Games where GameDate between " & db.SqlDate(#3/5/2024#) & " and " & db.SqlDate(#3/6/2024#)))
        ' After 7:00 PM on the 5th, the 7:30 PM game and the next day's game count.
        Assert.Equal("2", Tab(db, "Select Count(*) from RS_Games where GameDate > " & db.SqlDateTime(#3/5/2024 7:00 PM#)))

        ' The late-game filter of formGameAddEdit: a ref with no time counts as available until 12:00 PM.
        For Each c In {"07:00 PM|1", "11:00 AM|1 / 3"}
            Dim p = c.Split("|"c)
            ' The stored times carry no date, so SqlCDate compares time of day only.
            Assert.Equal(p(1), Tab(db, "Select DID from RS_Refs where " & db.SqlCDate(db.Sqliif("Len(RTrim(" & db.SqlNvl("TimeAvailable", "''") & "))>0", "TimeAvailable", "'12:00 PM'")) & " > " & db.SqlCDate("'" & p(0) & "'") & " order by DID"))
        Next
        Assert.Empty(Boxes.Shown)
    End Sub
End Class
