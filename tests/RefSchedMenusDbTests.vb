Option Strict Off
Imports System.Reflection
Imports RSCode
Imports RefSched
Imports Xunit

''' <summary>
''' formMain's Database and Program menus: Create New and Open an Access database, the
''' program and database preferences, the imports of refs, organisations, teams, sites, games and
''' assignments from Access, Excel and text files, and Exit. Each job is started by clicking its
''' menu item or toolbar button; the file dialogs are filled in and confirmed as their user does,
''' the program's message boxes are closed and kept (MsgBoxCatcher).
''' </summary>
<Collection("RefSched globals")>
Public Class RefSchedMenusDbTests
    Implements IDisposable

    ''' <summary>
    ''' A new instance of this class is made for each fact, so each fact gets its own temporary
    ''' folder for databases, workbooks, text files and the preferences file; Dispose disposes it
    ''' last.
    ''' </summary>
    Private ReadOnly Tmp As New TempFolder
    ''' <summary>
    ''' Catches the program's message boxes so no fact waits on one; Shown keeps their texts, which
    ''' the facts assert on and join into their failure messages.
    ''' </summary>
    Private ReadOnly Boxes As New MsgBoxCatcher

    Public Sub New()
        ' OpenDatabase writes the preferences; they go to the temporary folder.
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        ' Called on every construction here, not only when the keywords are missing, so each fact
        ' starts from freshly set up keywords.
        clsGlobals.Pref.InitKeyWords()
        clsGlobals.Pref.bAlwaysExportFullSchedules = False
        clsGlobals.Pref.DBDir = Tmp.Folder
        ' A program start's list window and chapter preferences: earlier tests leave theirs.
        ProgramState.AsAtStart()
        ' Cleared after AsAtStart so that checks such as Assert.Single or DoesNotContain on
        ' Boxes.Shown see only the boxes the fact itself causes.
        Boxes.Shown.Clear()
    End Sub

    ''' <summary>
    ''' Order matters: the list window must stop reloading before the database closes, and the
    ''' temporary folder is disposed only after the database file in it is closed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list window reloads whenever it is activated: it is hidden and another window made
        ' the active one before the database closes.
        clsGlobals.frmAll2.Hide()
        ' A throwaway form, kept out of the taskbar, takes activation away from the list window;
        ' the Using block disposes it once its messages are handled.
        Using f As New Form With {.ShowInTaskbar = False}
            f.Show()
            f.Activate()
            Application.DoEvents()
        End Using
        ' Handles what the helper form's closing leaves queued, so nothing activates the list
        ' window after CloseDB.
        Application.DoEvents()
        clsGlobals.Dbo.CloseDB()
        Boxes.Dispose()
        Tmp.Dispose()
    End Sub

    ''' <summary>A dialog driver that leaves the program's own windows (main and list window) alone.</summary>
    Private Shared Function Driver() As DialogDriver
        ' The main and list windows get handlers that do nothing, so when the driver meets them
        ' they are left as they are and only real dialogs are filled in.
        Dim drv As New DialogDriver
        drv.Handle("formAllList", Sub(f) Return)
        drv.Handle("formMain", Sub(f) Return)
        Return drv
    End Function

    ''' <summary>
    ''' Reads a property of the program's main window by name, non-public ones included, which is
    ''' how its menu items, toolbar buttons and file dialogs are reached; a misspelled name gives
    ''' Nothing from GetProperty and the GetValue call then throws.
    ''' </summary>
    Private Shared Function Member(name As String) As Object
        Return GetType(formMain).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(clsGlobals.frmMain)
    End Function

    ''' <summary>
    ''' Clicks a menu item or toolbar button of the main window. When it shows its file dialog
    ''' (OF1 or SF1), the file is typed into the dialog and the dialog confirmed.
    ''' </summary>
    Private Sub Click(item As String, Optional dialog As String = Nothing, Optional file As String = Nothing, Optional chapter As String = Nothing)
        ' The driver lives only for this click: its handlers apply to the dialogs this menu job
        ' opens, and its Errors are checked before it is disposed.
        Using drv As DialogDriver = Driver()
            ' A source of several chapters: the one to import is picked.
            If chapter IsNot Nothing Then drv.Handle("formImportChapter", Sub(f)
                                                                              ' The chapter is picked by its text, so the name
                                                                              ' passed must match an entry of ddlChapters exactly.
                                                                              CType(DialogDriver.Ctl(f, "ddlChapters"), ComboBox).SelectedItem = chapter
                                                                              DialogDriver.Ctl(f, "btnOK").PerformClick()
                                                                          End Sub)
            If dialog IsNot Nothing Then
                ' The dialog object is taken from the main window so the handler can reach the
                ' FileDialog's private name box and open/save button by reflection and work them
                ' as a user would.
                Dim fdlg As FileDialog = Member(dialog)
                drv.Handle("DialogForm", Sub(f)
                                             Dim fd = GetType(FileDialog)
                                             CType(fd.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fdlg), ComboBox).Text = file
                                             CType(fd.GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fdlg), Button).PerformClick()
                                         End Sub)
            End If
            ' PerformClick runs the menu job to its end, modal dialogs included, while the driver
            ' answers them; only then are its Errors checked.
            CType(Member(item), ToolStripItem).PerformClick()
            Assert.Empty(drv.Errors)
        End Using
    End Sub

    ''' <summary>A new database made with Database > Create New (it is then the open one).</summary>
    Private Function NewDb(name As String) As String
        Dim file As String = Tmp.File(name)
        ' Database > Create New, answered through the save dialog SF1 with the chosen path.
        Click("tsmiCreateNewDB", "SF1", file)
        Assert.True(clsGlobals.Dbo.bDBOpen, String.Join(" || ", Boxes.Shown))
        Assert.Equal(file, clsGlobals.Dbo.DbName)
        ' Messages from creating the database are dropped so a fact's later checks on Boxes.Shown
        ' see only its own job's messages.
        Boxes.Shown.Clear()
        Return file
    End Function

    ''' <summary>
    ''' Returns the visible rows of a list-window grid, each as its cell values joined by "|", with
    ''' a null cell written as "": cells "Lee", Nothing and "Y" give "Lee||Y".
    ''' </summary>
    Private Shared Function GridRows(grid As String) As List(Of String)
        Dim DG As DataGridView = DialogDriver.Ctl(clsGlobals.frmAll2, grid)
        ' As the user sees it: the grid's tab is the one shown.
        Dim tp As Control = DG
        ' The grid must sit inside a TabPage; otherwise the walk reaches Nothing and tp.Parent
        ' throws.
        While Not TypeOf tp Is TabPage
            tp = tp.Parent
        End While
        CType(tp.Parent, TabControl).SelectedTab = tp
        ' Lets the tab switch be handled before the rows are read, so the rows are those the grid
        ' has once its tab is shown.
        Application.DoEvents()
        ' The grid's blank new-entry row is left out, so the count is of data rows only.
        Return DG.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(If(c.Value, "").ToString)))).ToList()
    End Function

    Private Shared Function Count(sql As String) As Integer
        ' Takes the first cell of the first row, so the query must return at least one row, as a
        ' Select Count(*) does.
        Return CInt(clsGlobals.Dbo.GetTab(sql, "Count").Rows(0)(0))
    End Function

    ''' <summary>An Excel workbook with a header row, made through the program's Excel host.</summary>
    Private Function Workbook(name As String, ParamArray rows()() As String) As String
        ' The first row array is the header; row r and column c go to cell (r + 1, c + 1) because
        ' the sheet's cells start at 1, so {"Firstname", "Lastname"} fills A1 and B1.
        Dim file As String = Tmp.File(name)
        ' Late-bound calls on the Excel host object rely on Option Strict Off at the top of the
        ' file.
        Dim xl As Object = CreateObject("Excel.Application")
        Dim wb As Object = xl.Workbooks.Add()
        Dim ws As Object = wb.Worksheets(1)
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To rows(r).Length - 1
                ws.Cells(r + 1, c + 1).Value = rows(r)(c)
            Next
        Next
        ' The workbook is saved to the temporary folder's path before the host quits, so the
        ' import dialogs can open the file.
        wb.SaveAs(file)
        xl.Quit()
        Return file
    End Function

    Private Function TextFile(name As String, ParamArray lines() As String) As String
        Dim file As String = Tmp.File(name)
        ' Each argument becomes one line; the first is the header row the imports read their
        ' column names from.
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    <Fact>
    Public Sub CreateNew_Toolbar_MakesTheFileAndOpensIt()
        Dim file As String = Tmp.File("Chapter.mdb")
        ' The toolbar's New button goes through the same save dialog SF1 as the menu item.
        Click("tsbNew", "SF1", file)
        Assert.True(IO.File.Exists(file))
        Assert.True(clsGlobals.Dbo.bDBOpen, String.Join(" || ", Boxes.Shown))
        Assert.Equal(file, clsGlobals.Dbo.DbName)
        Assert.Equal(clsDbo.ExpectedDBVersion, clsGlobals.Dbo.DBVersion)
        ' Opening a database shows the list window.
        Assert.True(clsGlobals.frmAll2.Visible)
        ' The title names the file, not its folder.
        Assert.StartsWith("Ref Scheduler - Access - Database: Chapter.mdb;", clsGlobals.frmMain.Text)
    End Sub

    <Fact>
    Public Sub Open_OpensTheChosenDatabase_AndRefusesOneThatIsNotARefSchedDatabase()
        Dim first As String = NewDb("First.mdb")
        clsGlobals.Dbo.GenNonQuerySql("Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag) values (1,1,'Ann','Lee','Y')")
        NewDb("Second.mdb")
        ' A new database's ref list already holds one entry with no RS_Refs rows, so one ref in
        ' the database gives a count of 2.
        Assert.Equal(1, clsGlobals.XRefs.oItems.Count)

        Click("tsmiOpenExistingDB", "OF1", first)
        Assert.Equal(first, clsGlobals.Dbo.DbName)
        Assert.True(clsGlobals.Dbo.bDBOpen)
        Assert.Equal(2, clsGlobals.XRefs.oItems.Count)
        Assert.Single(GridRows("DGRefs"))
        ' Opening a database makes it the default for next time.
        Assert.Equal(first, clsGlobals.Pref.DefDB)

        ' A file that is no Ref Scheduler database: the code's own message, the open one stays.
        Dim other As String = Tmp.File("Other.mdb")
        ' A zero-byte file with an Access name: the open must fail on its version check and leave
        ' the first database open.
        IO.File.WriteAllBytes(other, New Byte() {})
        Boxes.Shown.Clear()
        Click("tsbOpen", "OF1", other)
        Assert.Contains(Boxes.Shown, Function(b) b.Contains("has no 'Version' or 'RS_Version' table"))
        Assert.True(clsGlobals.Dbo.bDBOpen)
        Assert.Equal(first, clsGlobals.Dbo.DbName)
        Assert.Equal(2, clsGlobals.XRefs.oItems.Count)
    End Sub

    <Fact>
    Public Sub ProgramPreferences_OK_WritesThePreferencesFile()
        NewDb("Chapter.mdb")
        ' Pref is shared with the other facts, so the date format is saved here and put back at
        ' the end.
        Dim fmt As String = clsGlobals.Pref.Display_mmddyy_Date
        Using drv As DialogDriver = Driver()
            drv.Handle("formPreferencesProg", Sub(f)
                                                  DialogDriver.Ctl(f, "cmbDateFormat").Text = "yyyy/MM/dd"
                                                  DialogDriver.Ctl(f, "chkSaveInDBPrefsAlso").Checked = True
                                                  CType(DialogDriver.Ctl(f, "btnOK"), Button).PerformClick()
                                              End Sub)
            CType(Member("tsmiProgramPreferences"), ToolStripItem).PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Assert.Equal("yyyy/MM/dd", clsGlobals.Pref.Display_mmddyy_Date)
        ' A separate preferences object reads the file from disk, which shows the dialog's OK
        ' wrote it and did not only change memory.
        Dim Q As New clsPrefClass With {.PreferencesFile = clsGlobals.Pref.PreferencesFile}
        Q.InitKeyWords()
        Q.Read()
        Assert.Equal("yyyy/MM/dd", Q.Display_mmddyy_Date)
        Assert.Equal(Tmp.Folder, Q.DBDir)
        ' The date format goes to the open database too.
        Assert.Equal("yyyy/MM/dd", clsGlobals.Dbo.ReadDb("DateFormat", ""))
        ' The other tests keep the date format they started with.
        clsGlobals.Pref.Display_mmddyy_Date = fmt
        ' The open database object holds its own copy of the display format, so it is put back
        ' too.
        clsGlobals.Dbo.Display_mmddyy = fmt
    End Sub

    <Fact>
    Public Sub DatabasePreferences_OK_KeepsThemInTheDatabase()
        NewDb("Chapter.mdb")
        ' Filled in inside the handler while the dialog is up and asserted after it closes.
        Dim gameTime As TimeSpan
        Using drv As DialogDriver = Driver()
            drv.Handle("formPreferencesDB", Sub(f)
                                                ' The dialog comes up filled in (its Load ran to the end).
                                                gameTime = CType(DialogDriver.Ctl(f, "dtpDefGameTime"), DateTimePicker).Value.TimeOfDay
                                                DialogDriver.Ctl(f, "txtChapterTitle").Text = "North Chapter"
                                                DialogDriver.Ctl(f, "txtHRFee").Text = "42"
                                                CType(DialogDriver.Ctl(f, "btnOK"), Button).PerformClick()
                                            End Sub)
            CType(Member("DatabasePreferencesToolStripMenuItem"), ToolStripItem).PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Assert.DoesNotContain(Boxes.Shown, Function(b) b.Contains("not accepted"))
        ' 19:00 is the default game time a new database gives the dialog.
        Assert.Equal(New TimeSpan(19, 0, 0), gameTime)
        ' The title is blanked before reloading, so the next assert shows it came back from the
        ' database.
        clsGlobals.DBPrefs.ChapterTitle = ""
        clsGlobals.DBPrefs.GetPrefFromDB(clsGlobals.Dbo, clsGlobals.Chp_ID, False)
        Assert.Equal("North Chapter", clsGlobals.DBPrefs.ChapterTitle)
        ' The fee typed as the text "42" is kept as the number 42.
        Assert.Equal(42.0, clsGlobals.DBPrefs.DefHRFee)
        Assert.Equal(New TimeSpan(19, 0, 0), CDate(clsGlobals.DBPrefs.strGameTime).TimeOfDay)
    End Sub

    <Fact>
    Public Sub ImportRefs_FromAccessExcelAndText()
        Dim src As String = NewDb("Source.mdb")
        ' Zed in chapter 1, Ann in chapter B, the one picked.
        clsGlobals.Dbo.GenNonQuerySql("Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Email) values (1,1,'Zed','Ray','Y','zed@example.org')")
        clsGlobals.Dbo.GenNonQuerySql("Insert into RS_Chapters (Chapter_Code) values ('B')")
        clsGlobals.Dbo.GenNonQuerySql("Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Email) values (2,1,'Ann','Lee','Y','ann@example.org')")
        NewDb("Chapter.mdb")

        ' Chapter "B" answers the chapter picker that the two-chapter source shows.
        Click("tsmiImportRefsAccess", "OF1", src, "B")
        Click("tsmiImportRefsExcel", "OF1", Workbook("Refs.xlsx", {"Firstname", "Lastname", "Email"}, {"Bob", "Day", "bob@example.org"}))
        Click("tsmiImportRefsText", "OF1", TextFile("Refs.txt", "Firstname,Lastname,City", "Cy,Dunn,Springfield"))
        ' Fixed width: a title with one space is one column, and a line without its last field is read.
        Click("tsmiImportRefsText", "OF1", TextFile("RefsFixed.txt", "Firstname  Lastname  Ref Note  City         Zip", "Di         Fox       new       Shelbyville"))

        ' The Access import reports its single added ref.
        Assert.Contains(Boxes.Shown, Function(b) b.StartsWith("1 Refs Added"))
        Dim R As clsRef = Nothing
        Assert.True(clsGlobals.XRefs.FindItemWithText("Lee, Ann", R))
        Assert.Equal("ann@example.org", R.Email)
        ' Zed stays out because only chapter B was imported.
        Assert.False(clsGlobals.XRefs.FindItemWithText("Ray, Zed", R))
        Assert.True(clsGlobals.XRefs.FindItemWithText("Day, Bob", R))
        Assert.Equal("bob@example.org", R.Email)
        Assert.True(clsGlobals.XRefs.FindItemWithText("Dunn, Cy", R))
        Assert.Equal("Springfield", R.City)
        Assert.True(clsGlobals.XRefs.FindItemWithText("Fox, Di", R))
        Assert.Equal("Shelbyville", R.City)
        ' Ann, Bob, Cy and Di make four rows in both the grid and RS_Refs.
        Assert.Equal(4, GridRows("DGRefs").Count)
        Assert.Equal(4, Count("Select Count(*) from RS_Refs"))
    End Sub

    <Fact>
    Public Sub ImportOrganisations_FromAccessExcelAndText()
        Dim src As String = NewDb("Source.mdb")
        clsGlobals.Dbo.GenNonQuerySql("Insert into RS_SchClubs (Chp_ID,DID,SchClubName,City) values (1,1,'Central','Springfield')")
        NewDb("Chapter.mdb")

        Click("tsmiImportSchoolsAccess", "OF1", src)
        Click("tsmiImportSchoolsExcel", "OF1", Workbook("Orgs.xlsx", {"School", "City"}, {"East", "Shelbyville"}))
        Click("tsmiImportSchoolsText", "OF1", TextFile("Orgs.txt", "School,Phone", "West,555-0100"))

        ' As with refs, the list holds one entry more than the organisations it was given, so
        ' three imports give a count of 4.
        Assert.Equal(3, clsGlobals.XSchClubs.oItems.Count - 1)
        Assert.Equal(3, GridRows("DGSchClubs").Count)
        ' The City column from Excel and the Phone column from text each reach their rows.
        Assert.Equal(1, Count("Select Count(*) from RS_SchClubs where SchClubName='East' and City='Shelbyville'"))
        Assert.Equal(1, Count("Select Count(*) from RS_SchClubs where SchClubName='West' and Phone='555-0100'"))
        Assert.Equal(1, Count("Select Count(*) from RS_SchClubs where SchClubName='Central'"))
    End Sub

    <Fact>
    Public Sub ImportTeams_FromExcelAndText()
        NewDb("Chapter.mdb")
        ' The School column names each team's organisation, which the import creates when it is
        ' not there.
        Click("tsmiImportTeamsExcel", "OF1", Workbook("Teams.xlsx", {"School", "League", "NickName", "CoachEmail"}, {"Central", "Boys Var", "Eagles", "coach@example.org"}))
        Click("tsmiImportTeamsText", "OF1", TextFile("Teams.txt", "School,League,NickName", "East,Girls JV,Hawks"))

        Assert.Equal(2, GridRows("DGTeams").Count)
        Assert.Equal(2, Count("Select Count(*) from RS_Teams"))
        Assert.Equal(1, Count("Select Count(*) from RS_Teams where NickName='Eagles' and CoachEmail='coach@example.org'"))
        ' Each team's organisation is added with it.
        Assert.Equal(2, Count("Select Count(*) from RS_SchClubs"))
    End Sub

    <Fact>
    Public Sub ImportTeamsAccessAndSites_FromAccessExcelAndText()
        Dim src As String = NewDb("Source.mdb")
        For Each s As String In {
            "Insert into RS_SchClubs (Chp_ID,DID,SchClubName) values (1,1,'Central')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,1,1,'Boys Var','Eagles')",
            "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite,GameSiteAddress) values (1,1,1,'Central Field','1 Main St')"}
            clsGlobals.Dbo.GenNonQuerySql(s)
        Next
        NewDb("Chapter.mdb")

        ' The same source feeds both the team and the site imports.
        Click("tsmiImportTeamsAccess", "OF1", src)
        Click("tsmiImportSitesAccess", "OF1", src)
        Click("tsmiImportSitesExcel", "OF1", Workbook("Sites.xlsx", {"School", "GameSite", "GameSiteAddress"}, {"East", "East Park", "2 Oak Ave"}))
        Click("tsmiImportSitesText", "OF1", TextFile("Sites.txt", "School,GameSite", "Central,Back Field"))

        Assert.Equal(1, GridRows("DGTeams").Count)
        ' Three sites: Central Field from Access, East Park from Excel and Back Field from text.
        Assert.Equal(3, GridRows("DGSites").Count)
        Assert.Equal(1, Count("Select Count(*) from RS_Sites where GameSite='Central Field' and GameSiteAddress='1 Main St'"))
        Assert.Equal(1, Count("Select Count(*) from RS_Sites Si, RS_SchClubs S where Si.SchClub_ID=S.SchClub_ID and S.SchClubName='East' and GameSite='East Park'"))
        ' Central Field and Back Field both join to an organisation named Central.
        Assert.Equal(2, Count("Select Count(*) from RS_Sites Si, RS_SchClubs S where Si.SchClub_ID=S.SchClub_ID and S.SchClubName='Central'"))
    End Sub

    <Fact>
    Public Sub ImportGames_FromAccessExcelAndText()
        Dim src As String = NewDb("Source.mdb")
        For Each s As String In {
            "Insert into RS_SchClubs (Chp_ID,DID,SchClubName) values (1,1,'Central')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,1,1,'Boys Var','Eagles')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,2,1,'Boys JV','Hawks')",
            "Insert into RS_Games (Chp_ID,DID,Home_ID,Visitor_ID,GameDate,NumberRefs,Status,Site_ID,HRFee,RefFee) values (1,1,1,2,#03/05/2027 07:30 PM#,2,'On',0,30,20)"}
            clsGlobals.Dbo.GenNonQuerySql(s)
        Next
        ' A game keeps a row per ref position, as clsGame.AddtoDB writes them.
        For p As Integer = 1 To 6
            ' Ref_ID 0 marks an empty position; six rows are written for the one game.
            clsGlobals.Dbo.GenNonQuerySql("Insert into RS_RefGame (Chp_ID,Game_ID,Ref_ID,Pos,Notified,Confirmed,ReminderSent,Paid,Distance_Text,Distance_Meters,Time_Text,Time_Seconds,Pay) values (1,1,0," & p & ",'N','N','N','N','',0,'',0,0)")
        Next
        NewDb("Chapter.mdb")

        Click("tsmiImportGamesAccess", "OF1", src)
        ' Each team cell gives organisation, league and nickname separated by semicolons.
        Click("tsmiImportGamesExcel", "OF1", Workbook("Games.xlsx", {"HomeTeam", "Visitors", "GameDate", "GameTime", "NumberRefs"}, {"Central;Boys Var;Eagles", "Central;Boys JV;Hawks", "04/06/27", "6:00 PM", "2"}))
        Click("tsmiImportGamesText", "OF1", TextFile("Games.txt", "HomeTeam,Visitors,GameDate,GameTime", "North;Boys Var;Lions,South;Boys Var;Bears,04/13/27,5:00 PM"))

        ' One game from each source: Access, Excel and text.
        Assert.Equal(3, GridRows("DGGames").Count)
        Assert.Equal(3, Count("Select Count(*) from RS_Games"))
        Assert.Equal(3, clsGlobals.XGames.oItems.Count - 1)
        ' The text file's separate GameDate and GameTime columns combine into one date and time.
        Assert.Contains(clsGlobals.XGames.oItems.Values.Cast(Of clsGame), Function(g) g.GameDate = #4/13/2027 5:00 PM#)
    End Sub

    <Fact>
    Public Sub ImportAssignments_FromExcelAndText()
        NewDb("Chapter.mdb")
        ' The game is found by its teams, date and time; the ref's name is given as "Last, First"
        ' here and without a comma in the text files.
        Click("tsmiImportAssignmentsExcel", "OF1", Workbook("Asss.xlsx", {"HomeTeam", "Visitors", "GameDate", "GameTime", "Ref", "RefPos", "NumberRefs"}, {"North;Boys Var;Lions", "South;Boys Var;Bears", "04/06/27", "6:00 PM", "Lee, Ann", "1", "3"}))
        Click("tsmiImportAssignmentsText", "OF1", TextFile("Asss.txt", "HomeTeam,Visitors,GameDate,GameTime,Ref,RefPos", "North;Boys Var;Lions,South;Boys Var;Bears,04/06/27,6:00 PM,Day Bob,2"))
        ' Without RefPos the ref takes the game's first free position.
        Click("tsmiImportAssignmentsText", "OF1", TextFile("Asss3.txt", "HomeTeam,Visitors,GameDate,GameTime,Ref", "North;Boys Var;Lions,South;Boys Var;Bears,04/06/27,6:00 PM,Roe Jim"))

        ' All three lines name the same teams, date and time, so they share one game.
        Assert.Equal(1, Count("Select Count(*) from RS_Games"))
        ' Ref_ID > 0 counts only filled positions: Ann at 1, Bob at 2 and Jim at the first free
        ' one.
        Assert.Equal(3, Count("Select Count(*) from RS_RefGame where Ref_ID>0"))
        ' Or joins the two name checks; rows naming Roe are not counted.
        Assert.Equal(2, GridRows("DGAsss").Where(Function(r) r.Contains("Lee") Or r.Contains("Day")).Count)
    End Sub

    <Fact>
    Public Sub Import_WithoutTheNameColumns_GivesTheCodesMessage()
        NewDb("Chapter.mdb")
        ' The header has neither name column, so the import stops before adding anything.
        Click("tsmiImportRefsText", "OF1", TextFile("Refs.txt", "City,Zip", "Springfield,12345"))
        Assert.Contains(Boxes.Shown, Function(b) b.Contains("Could not locate 'Firstname' or 'Lastname' columns."))
        ' Nothing reached RS_Refs.
        Assert.Equal(0, Count("Select Count(*) from RS_Refs"))
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheMainWindow()
        ' A main window of its own: the program's one stays for the other tests.
        Dim fm As New formMain
        ' The window is shown so that Exit has an open window to close.
        fm.Show()
        Dim closed As Boolean = False
        ' Set only if the Exit job actually closes this window.
        AddHandler fm.FormClosed, Sub() closed = True
        CType(GetType(formMain).GetProperty("tsmiExit", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fm), ToolStripItem).PerformClick()
        Assert.True(closed)
        ' Exit sets the program-wide closing flag; it is cleared so the facts run after this one
        ' see the program running.
        Assert.True(clsGlobals.gClosing)
        clsGlobals.gClosing = False
    End Sub

End Class
