Option Strict Off
Imports RSCode
Imports RefSched
Imports Xunit

''' <summary>
''' The SQL Server path on its stand-in (stubs/OleDb SQLOLEDB and stubs/SqlClient: one
''' SQLite file per database in the folder of REFSCHED_SQLSERVER_DIR, here each test's own temp
''' folder): create and open a database from the menus, work in it, a ref's photo, importing a
''' chapter to and from Access, and MDACreator/MDA on "SQL Server". The login dialogs are filled in
''' and confirmed as their user does.
''' </summary>
<Collection("RefSched globals")>
Public Class SqlServerTests
    Implements IDisposable

    Private ReadOnly Tmp As New TempFolder
    Private ReadOnly Boxes As New MsgBoxCatcher
    Private ReadOnly OldDir As String = Environment.GetEnvironmentVariable("REFSCHED_SQLSERVER_DIR")

    Public Sub New()
        Environment.SetEnvironmentVariable("REFSCHED_SQLSERVER_DIR", Tmp.Folder)
        ' OpenDatabase writes the preferences; they go to the temporary folder.
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        ' InitKeyWords reloads the games of a list window loaded by an earlier test unless this is off.
        clsGlobals.Pref.bAlwaysExportFullSchedules = False
        clsGlobals.Pref.InitKeyWords()
        clsGlobals.Pref.DBDir = Tmp.Folder
        ' The shared state these jobs rest on, as a program start has it: no database open, a new
        ' list window (an earlier test's filters stay in the old one), default chapter preferences
        ' and date format.
        ProgramState.AsAtStart()
        clsGlobals.Pref.Display_mmddyy_Date = "MM/dd/yy"
        clsGlobals.Dbo.Display_mmddyy = "MM/dd/yy"
        Boxes.Shown.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        clsGlobals.frmAll2.Hide()
        Application.DoEvents()
        clsGlobals.Dbo.CloseDB()
        clsGlobals.Dbo.bIsDbSqlServer = False
        Environment.SetEnvironmentVariable("REFSCHED_SQLSERVER_DIR", OldDir)
        Boxes.Dispose()
        Tmp.Dispose()
    End Sub

    Private ReadOnly Property Main As formMain
        Get
            Return clsGlobals.frmMain
        End Get
    End Property

    ''' <summary>A menu item of the main window (the designer declares them Friend).</summary>
    Private Shared Function Menu(name As String) As ToolStripMenuItem
        Return GetType(formMain).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(clsGlobals.frmMain)
    End Function

    ''' <summary>A dialog driver; the list window that the program shows with an open database stays.</summary>
    Private Shared Function Driver() As DialogDriver
        Dim drv As New DialogDriver
        drv.Handle("formAllList", Sub(f)
                                  End Sub)
        Return drv
    End Function

    ''' <summary>The Sql Server login as its user fills it in: server, database, Windows login, OK.</summary>
    Private Shared Sub Login(drv As DialogDriver, db As String)
        drv.Handle("formSSLogin", Sub(f)
                                      CType(DialogDriver.Ctl(f, "cmbServer"), ComboBox).Text = "127.0.0.1"
                                      CType(DialogDriver.Ctl(f, "txtDatabase"), TextBox).Text = db
                                      CType(DialogDriver.Ctl(f, "rbWindows"), RadioButton).Checked = True
                                      DialogDriver.Ctl(f, "btnOK").PerformClick()
                                  End Sub)
    End Sub

    ''' <summary>Program Preferences: "Enable Sql Server" ticked and OK (SetSSMenus enables the menus);
    ''' the folders are browsed to the test's folder.</summary>
    Private Sub EnableSqlServer()
        Using drv As DialogDriver = Driver()
            drv.Handle("formPreferencesProg", Sub(f)
                                                  For Each Lbl In {"lblDBDir", "lblRSDir", "lblTSDir", "lblSSDir"}
                                                      CType(DialogDriver.Ctl(f, Lbl), Label).Text = Tmp.Folder
                                                  Next
                                                  CType(DialogDriver.Ctl(f, "chkEnableSqlServer"), CheckBox).Checked = True
                                                  DialogDriver.Ctl(f, "btnOK").PerformClick()
                                              End Sub)
            Menu("tsmiProgramPreferences").PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Assert.True(Menu("tsmiCreateNewSSDB").Enabled)
        Assert.True(Menu("tsmiOpenSSDB").Enabled)
        Boxes.Shown.Clear()
    End Sub

    ''' <summary>Database > Create New Sql Server Database, logged in to database db.</summary>
    Private Sub CreateSS(db As String)
        Using drv As DialogDriver = Driver()
            Login(drv, db)
            Menu("tsmiCreateNewSSDB").PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Assert.True(clsGlobals.Dbo.bDBOpen, String.Join(" || ", Boxes.Shown))
    End Sub

    Private Shared Function Rows(grid As String) As List(Of DataGridViewRow)
        Return CType(DialogDriver.Ctl(clsGlobals.frmAll2, grid), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
    End Function

    <Fact>
    Public Sub CreateAndOpen_FromTheSqlServerMenus()
        EnableSqlServer()
        CreateSS("RefNet")
        ' The database is a file of the server's folder, made with the program's schema.
        Assert.True(IO.File.Exists(Tmp.File("RefNet.db")))
        Assert.True(clsGlobals.Dbo.bIsDbSqlServer)
        Assert.Equal(clsDbo.ExpectedDBVersion, clsGlobals.Dbo.DBVersion)
        Assert.Equal("1", clsGlobals.Chapter_Code)
        Assert.Equal("SS", clsGlobals.Pref.DefDBType)
        Assert.Equal("RefNet", clsGlobals.Pref.DefDB)
        Assert.Equal("127.0.0.1", clsGlobals.Pref.DefSSServer)
        ' The open shows the chapter's summary.
        Assert.StartsWith("Opened Database Chapter Summary Status|DBMS: Sql Server", Boxes.Shown.Single())
        Boxes.Shown.Clear()

        ' Creating it again is refused, and the open database stays open.
        CreateSS("RefNet")
        Assert.Contains(Boxes.Shown, Function(b) b.StartsWith("Database and All Tables already Exist|"))
        Boxes.Shown.Clear()

        ' Open Existing Sql Server Database: another one, then back.
        CreateSS("Second")
        Using drv As DialogDriver = Driver()
            Login(drv, "RefNet")
            Menu("tsmiOpenSSDB").PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Assert.True(clsGlobals.Dbo.bDBOpen, String.Join(" || ", Boxes.Shown))
        Assert.Equal("RefNet", clsGlobals.Dbo.DbName)
        Assert.Equal("Ref Scheduler - Sql Server - Server: 127.0.0.1; Database: RefNet; Chapter: 1", Main.Text)

        ' The next start reopens it from the preferences (server and database, Windows login).
        clsGlobals.Dbo.CloseDB()
        clsGlobals.Dbo.DbName = "" : clsGlobals.Dbo.strCnn = "" : clsGlobals.Dbo.bIsDbSqlServer = False
        modMain.OpenLastDatabase()
        Assert.True(clsGlobals.Dbo.bDBOpen, String.Join(" || ", Boxes.Shown))
        Assert.True(clsGlobals.Dbo.bIsDbSqlServer)
        Assert.Equal("RefNet", clsGlobals.Dbo.DbName)
    End Sub

    ''' <summary>
    ''' Adds to the open chapter through its item lists, as the add windows and imports do: the ref,
    ''' the org Central with teams Eagles and Hawks and site Central Field, and an Eagles-Hawks game
    ''' with the ref first on each date. Returns the number added.
    ''' </summary>
    Private Shared Function AddItems(First As String, Last As String, ParamArray GameDates() As Date) As Integer
        Dim NEx As Integer, Mess As String = "", NAdd As Integer, MessAdd As String = ""
        clsGlobals.XRefs.AddItem(New clsRef With {.Firstname = First, .Lastname = Last}, NEx, Mess, NAdd, MessAdd, False)
        clsGlobals.XSchClubs.AddItem(New clsSchClub With {.Name = "Central"}, NEx, Mess, NAdd, MessAdd, False)
        Dim C As clsSchClub = clsGlobals.XSchClubs.oItems.Values.Cast(Of clsSchClub).First(Function(x) x.ItemID > 0)
        For Each Nick In {"Eagles", "Hawks"}
            clsGlobals.XTeams.AddItem(New clsTeam With {.SchClubID = C.ItemID, .SchClubName = "Central", .League = "Boys Var", .NickName = Nick}, NEx, Mess, NAdd, MessAdd, False)
        Next
        clsGlobals.XSites.AddItem(New clsSite With {.SchClubID = C.ItemID, .SchClubName = "Central", .GameSite = "Central Field", .GameSiteAddress = "1 Main St"}, NEx, Mess, NAdd, MessAdd, False)
        Dim T = clsGlobals.XTeams.oItems.Values.Cast(Of clsTeam).Where(Function(x) x.ItemID > 0).OrderBy(Function(x) x.ItemID).ToList()
        Dim S As clsSite = clsGlobals.XSites.oItems.Values.Cast(Of clsSite).First(Function(x) x.ItemID > 0)
        Dim R As clsRef = Nothing
        clsGlobals.XRefs.FindItemWithText(Last & ", " & First, R)
        For Each d In GameDates
            Dim Gm As New clsGame With {.Home_ID = T(0).ItemID, .Visitor_ID = T(1).ItemID, .Site_ID = S.ItemID, .GameDate = d, .NumberRefs = 2, .Status = "On", .HRFee = 30, .RefFee = 20}
            Gm.AssRefs(1) = R.ItemID
            clsGlobals.XGames.AddItem(Gm, NEx, Mess, NAdd, MessAdd, False)
        Next
        Return NAdd
    End Function

    <Fact>
    Public Sub WorkInIt_AsInAnAccessDatabase()
        EnableSqlServer()
        CreateSS("RefNet")
        ' Two games with Ann as the first ref: 5 March 2030 and the day after.
        Dim GameAt As New Date(2030, 3, 5, 19, 30, 0)
        Dim NAdd As Integer = AddItems("Ann", "Lee", GameAt, GameAt.AddDays(1))
        Assert.Equal(7, NAdd)
        Assert.True(Boxes.Shown.Count = 1, String.Join(" || ", Boxes.Shown))
        Boxes.Shown.Clear()

        ' Reopened as the program opens it, every list and grid comes from the server's SQL.
        clsGlobals.frmMain.RefreshFrmAll2(False)
        clsGlobals.frmAll2.Show()
        clsGlobals.frmAll2.InitAllTables()
        Assert.True(Boxes.Shown.Count = 0, String.Join(" || ", Boxes.Shown))
        Assert.Single(Rows("DGRefs"))
        Assert.Equal(2, Rows("DGTeams").Count)
        Assert.Equal(2, Rows("DGGames").Count)
        Dim G = Rows("DGGames").First(Function(r) CStr(r.Cells("Game_Date").Value) = "03/05/30")
        Assert.Equal("Eagles", G.Cells("HomeTeam").Value)
        ' Game_Date is Convert(varchar, GameDate, 1), Game_Time Convert(varchar, GameDate, 108)
        ' (24-hour); the year is 2030 as the server reads '03/05/30 07:30 PM'.
        Assert.Equal("19:30:00", G.Cells("Game_Time").Value)
        Assert.Equal("Lee, Ann", G.Cells("Ref1").Value)
        Assert.Contains(GameAt, clsGlobals.XGames.oItems.Values.Cast(Of clsGame).Select(Function(x) x.GameDate))
        ' The assignments tab: CASE gives the position's title.
        Dim A = Rows("DGAsss").First(Function(r) CStr(r.Cells("Ref").Value) = "Lee, Ann")
        Assert.Equal(clsGlobals.DBPrefs.RefTit(1, clsGlobals.DBPrefs.DefMaxRefs), A.Cells("RefPosition").Value)

        ' Set Assignments: paid on or before 5 March 2030 (UPDATE ... FROM ... JOIN), answered Yes.
        Boxes.Answer = DialogResult.Yes
        Using f As New formSetAssignments
            f.Show()
            CType(DialogDriver.Ctl(f, "dtpPaidOnorBefore"), DateTimePicker).Value = GameAt.Date
            DialogDriver.Ctl(f, "btnRefGamesPaidOnorBefore").PerformClick()
            f.Close()
        End Using
        Assert.Equal("03/05/30 Y;03/06/30 N", String.Join(";", clsGlobals.Dbo.GetTab("Select " & clsGlobals.Dbo.SqlFormatDate("G.GameDate", 2) & " as D, A.Paid from RS_RefGame A inner join RS_Games G on A.Game_ID=G.Game_ID where A.Pos=1 order by G.GameDate", "Paid").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))))
    End Sub

    <Fact>
    Public Sub RefPhoto_SavedThroughSqlClient_AndShown()
        EnableSqlServer()
        CreateSS("RefNet")
        Dim NEx As Integer, Mess As String = "", NAdd As Integer, MessAdd As String = ""
        clsGlobals.XRefs.AddItem(New clsRef With {.Firstname = "Ann", .Lastname = "Lee"}, NEx, Mess, NAdd, MessAdd, False)
        ' The ref window offers the refs of the list window's grid.
        clsGlobals.frmMain.RefreshFrmAll2(False)
        Dim R As clsRef = Nothing
        Assert.True(clsGlobals.XRefs.FindItemWithText("Lee, Ann", R))
        Using Bmp As New Bitmap(40, 60)
            Using g = Graphics.FromImage(Bmp)
                g.Clear(Color.Red)
            End Using
            Bmp.Save(Tmp.File("ann.png"), Imaging.ImageFormat.Png)
        End Using
        Boxes.Shown.Clear()

        ' The ref's window: the picture chosen with Browse is saved, then the window is closed.
        Dim Shown As Image = Nothing
        Using drv As DialogDriver = Driver()
            drv.Handle("formRefAddEdit", Sub(f)
                                             CType(f, formRefAddEdit).UploadPicture(Tmp.Folder & "/", "ann.png", R.ItemID)
                                             Shown = CType(DialogDriver.Ctl(f, "pbPicture"), PictureBox).Image
                                             f.Close()
                                         End Sub)
            R.Show(R.ItemID)
            Assert.Empty(drv.Errors)
        End Using
        Assert.True(Boxes.Shown.Count = 0, String.Join(" || ", Boxes.Shown))
        Assert.NotNull(Shown)
        Dim Row As DataRow = clsGlobals.Dbo.GetTab("Select Image_Content, Image_Size from RS_Refs where Ref_ID=" & R.ItemID, "Img").Rows(0)
        Assert.Equal(CType(Row("Image_Content"), Byte()).Length, CInt(Row("Image_Size")))

        ' Opened again, the window shows it from the database, scaled into the picture box.
        Using drv As DialogDriver = Driver()
            drv.Handle("formRefAddEdit", Sub(f)
                                             Shown = CType(DialogDriver.Ctl(f, "pbPicture"), PictureBox).Image
                                             f.Close()
                                         End Sub)
            R.Show(R.ItemID)
        End Using
        Assert.NotNull(Shown)
        Assert.Equal(Color.Red.ToArgb(), CType(Shown, Bitmap).GetPixel(Shown.Width \ 2, Shown.Height \ 2).ToArgb())
    End Sub

    Private Shared Sub AddRef(First As String, Last As String)
        Dim NEx As Integer, Mess As String = "", NAdd As Integer, MessAdd As String = ""
        clsGlobals.XRefs.AddItem(New clsRef With {.Firstname = First, .Lastname = Last}, NEx, Mess, NAdd, MessAdd, False)
    End Sub

    Private Shared Function RefNames(Db As clsDbo, Chapter As String) As String
        Return String.Join(",", Db.GetTab("Select R.Lastname from RS_Refs R inner join RS_Chapters C on R.Chp_ID=C.Chp_ID where C.Chapter_Code='" & Chapter & "' order by R.Lastname", "Refs").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Function

    ''' <summary>"Lastname GameDate" of each game's first ref.</summary>
    Private Shared Function FirstRefs(Db As clsDbo) As String
        Return String.Join(",", Db.GetTab("Select R.Lastname, G.GameDate from (RS_RefGame A inner join RS_Games G on A.Game_ID=G.Game_ID) inner join RS_Refs R on A.Ref_ID=R.Ref_ID where A.Pos=1", "Games").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDate(r(1))))
    End Function

    <Fact>
    Public Sub ImportChapter_FromSqlServerIntoAccess_AndBack()
        ' The Sql Server database: chapter 1 with Lee, chapter North (added and selected in the
        ' Chapters window) with Day, Fox and a game on 5 March 2029 that Day refs (Jet, unlike SQL
        ' Server, reads the two-digit year 30 of SqlDateTime as 1930).
        EnableSqlServer()
        CreateSS("RefNet")
        AddRef("Ann", "Lee")
        Using Chapters As New formChapters(Main)
            Chapters.AddChapter("North")
        End Using
        Assert.Equal("North", clsGlobals.Chapter_Code)
        Dim GameAt As New Date(2029, 3, 5, 19, 30, 0)
        AddItems("Bob", "Day", GameAt)
        AddRef("Eve", "Fox")
        clsGlobals.Dbo.CloseDB()

        ' An Access database is open; Import Chapter > From a Sql Server Database, chapter North.
        Dim File As String = Tmp.File("Chapter.mdb")
        Dim Db As New clsDbo With {.DbName = File}
        Assert.True(Db.CreateDatabase(True))
        Db.CloseDB()
        clsGlobals.Dbo.bIsDbSqlServer = False
        clsGlobals.Dbo.DbName = File
        Assert.True(clsGlobals.OpenDatabase(False))
        Boxes.Shown.Clear()
        Using drv As DialogDriver = Driver()
            Login(drv, "RefNet")
            drv.Handle("formImportChapter", Sub(f)
                                                CType(DialogDriver.Ctl(f, "ddlChapters"), ComboBox).Text = "North"
                                                DialogDriver.Ctl(f, "btnOK").PerformClick()
                                            End Sub)
            Menu("tsmiImportChapterSS").PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Assert.Contains(Boxes.Shown, Function(b) b.StartsWith("Import Completed|Server: 127.0.0.1" & vbCrLf & "Database: RefNet" & vbCrLf & "Chapter_Code: 'North'"))
        Assert.Equal("Day,Fox", RefNames(clsGlobals.Dbo, "1"))
        Assert.Equal(3, clsGlobals.XRefs.oItems.Count)
        Assert.Equal("Day " & GameAt, FirstRefs(clsGlobals.Dbo))

        ' Back: a new Sql Server database, Import Chapter > From an Access Database.
        CreateSS("Back")
        Boxes.Shown.Clear()
        Dim OF1 As OpenFileDialog = GetType(formMain).GetProperty("OF1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main)
        Using drv As DialogDriver = Driver()
            drv.Handle("DialogForm", Sub(f)
                                         Dim fd = GetType(FileDialog)
                                         CType(fd.GetField("fileNameComboBox", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(OF1), ComboBox).Text = File
                                         CType(fd.GetField("openSaveButton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(OF1), Button).PerformClick()
                                     End Sub)
            Menu("tsmiImportChapterAccess").PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Assert.Contains(Boxes.Shown, Function(b) b.StartsWith("Import Completed|Database: " & File))
        Assert.True(clsGlobals.Dbo.bIsDbSqlServer)
        Assert.Equal("Day,Fox", RefNames(clsGlobals.Dbo, "1"))
        Assert.Equal("Day " & GameAt, FirstRefs(clsGlobals.Dbo))
    End Sub

    <Fact>
    Public Sub MDACreator_BuildsOnSqlServer_MDAOpensIt_AndListsTheDatabases()
        ' A source database on the server with a sales table.
        Using Cnn As New SqlClient.SqlConnection("Server=127.0.0.1;Initial Catalog=master;Integrated Security=SSPI;")
            Cnn.Open()
            Call New SqlClient.SqlCommand("CREATE DATABASE [Sales]", Cnn).ExecuteNonQuery()
        End Using
        Using Cnn As New SqlClient.SqlConnection("Server=127.0.0.1;Initial Catalog=Sales;Integrated Security=SSPI;")
            Cnn.Open()
            Call New SqlClient.SqlCommand("CREATE TABLE Sales (Region varchar(20), Product varchar(20), Amount float)", Cnn).ExecuteNonQuery()
            For Each r In {({"East", "Bolt", 10.5}), ({"East", "Nut", 2.0}), ({"East", "Bolt", 4.0}), ({"West", "Nut", 7.0})}
                Dim Cmd As New SqlClient.SqlCommand("INSERT Sales VALUES (@r, @p, @a)", Cnn)
                Cmd.Parameters.AddWithValue("@r", r(0))
                Cmd.Parameters.AddWithValue("@p", r(1))
                Cmd.Parameters.AddWithValue("@a", r(2))
                Cmd.ExecuteNonQuery()
            Next
        End Using

        ' MDACreator: the stored query of the SQL Server source, then the builder dialog with its
        ' Sql Server tab filled in.
        Dim B As New MDA_Creator.clsMDABuilder
        B.Init(New MDA_Creator.PrefClass)
        Dim Src As New EvroVan.clsDBAccessInfo With {.IDatabaseType = 2, .IAuthType = 1, .strServer = "127.0.0.1", .strDatabase = "Sales", .strDefQuery = "Select * From Sales"}
        Assert.True(B.SetCreateTableForms(Src), String.Join(" || ", Boxes.Shown))
        Dim Out As New EvroVan.clsDBAccessInfo
        Using drv As DialogDriver = Driver()
            drv.Handle("frmMDABuilder", Sub(f)
                                            For Each t In {({"clbDims", "Region"}), ({"clbDims", "Product"}), ({"clbMeasures", "Amount"})}
                                                Dim clb As CheckedListBox = DialogDriver.Ctl(f, t(0))
                                                clb.SetItemChecked(clb.Items.IndexOf(t(1)), True)
                                            Next
                                            DialogDriver.Ctl(f, "chkNoMeasureDim").Checked = True
                                            DialogDriver.Ctl(f, "tabDatabase").SelectedIndex = 1
                                            DialogDriver.Ctl(f, "txtSServer").Text = "127.0.0.1"
                                            DialogDriver.Ctl(f, "cmbSSDatabase").Text = "Cube"
                                            DialogDriver.Ctl(f, "rbWindowsAuth").Checked = True
                                            DialogDriver.Ctl(f, "btnOK").PerformClick()
                                        End Sub)
            Assert.True(B.CreateMDA(New EvroVan.clsDBAccessInfo With {.IDatabaseType = 2}, Out), String.Join(" || ", Boxes.Shown.Concat(drv.Errors)))
        End Using
        Assert.Contains(Boxes.Shown, Function(x) x.StartsWith("MDA Database Build Completed.|"))
        Assert.True(IO.File.Exists(Tmp.File("Cube.db")))

        ' MDA opens the cube on the server and reads a cell: East, Bolt = 10.5 + 4.
        Dim M As New MDA.clsMDA
        Dim IRtn As Integer = -1
        M.DB = New MDA.clsDatabase(Out)
        M.FullName = Out.strDatabase
        M.DbOpen(2, IRtn)
        Assert.Equal(0, IRtn)
        Assert.Equal(2, M.NDim)
        Dim V As Double = -1
        M.DbReadByPos({0, 1, 1}, V)
        Assert.Equal(14.5, V)
        M.DbClose()

        ' The Sql Server connection dialog lists the server's databases.
        Dim Ds As New EvroVan.clsDataSource
        Ds.dsInfo.strServer = "127.0.0.1"
        Ds.dsInfo.IAuthType = 1
        Ds.dsInfo.strDatabase = "Cube"
        Dim Listed As String = ""
        Using drv As DialogDriver = Driver()
            drv.Handle("frmSqlConnection", Sub(f)
                                               Listed = String.Join(",", CType(DialogDriver.Ctl(f, "cmbSSDatabase"), ComboBox).Items.Cast(Of String))
                                               DialogDriver.Ctl(f, "btnOK").PerformClick()
                                           End Sub)
            Assert.Equal(DialogResult.OK, New MDA_Creator.frmSqlConnection With {.ds = Ds}.ShowDialog())
            Assert.Empty(drv.Errors)
        End Using
        Assert.Equal("Cube,Sales", Listed)
        Assert.Equal("Cube", Ds.dsInfo.strDatabase)
    End Sub

End Class
