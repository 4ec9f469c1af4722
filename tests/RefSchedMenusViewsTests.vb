Option Strict Off
Imports System.Reflection
Imports RSCode
Imports RefSched
Imports Xunit

''' <summary>
''' formMain's menus and toolbar: views, lists to Excel or text, ref and team schedules,
''' printing, tools and help, each clicked on the main window as its user clicks it, on a database
''' whose items are made through the program (clsDbo.CreateDatabase, OpenDatabase, the items' AddtoDB).
''' </summary>
<Collection("RefSched globals")>
Public Class RefSchedMenusViewsTests
    Implements IDisposable

    Private ReadOnly Tmp As New TempFolder
    Private ReadOnly Boxes As New MsgBoxCatcher

    Public Sub New()
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        clsGlobals.Pref.InitKeyWords()
        ' The shared state these jobs rest on, as a program start with default preferences has it: a
        ' new list window and chapter preferences (an earlier test's stay in the old ones), .xls files,
        ' text files as HTML, schedules written before they are printed.
        ProgramState.AsAtStart()
        clsGlobals.Pref.Display_mmddyy_Date = "MM/dd/yy"
        clsGlobals.Dbo.Display_mmddyy = "MM/dd/yy"
        clsGlobals.Pref.ExcelExt = "xls"
        clsGlobals.bTextFilesAsHtml = True
        clsGlobals.bAlwaysWriteSchedules = True
        Boxes.Shown.Clear()
        clsGlobals.Pref.DBDir = Tmp.Folder
        clsGlobals.Pref.RefExDir = Tmp.Folder
        clsGlobals.Pref.TeamExDir = Tmp.Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        clsGlobals.frmAll2.Hide()
        Using f As New Form With {.ShowInTaskbar = False}
            f.Show()
            f.Activate()
            Application.DoEvents()
        End Using
        clsGlobals.Dbo.CloseDB()
        Boxes.Dispose()
        Tmp.Dispose()
    End Sub

    ''' <summary>
    ''' Refs Ann Lee and Bob Day; orgs Central and North; league Boys Var; teams Eagles (Central)
    ''' and Hawks (North); sites Central Field and North Park; game 1 Eagles-Hawks at Central Field
    ''' tomorrow (Ann, Bob), game 2 Hawks-Eagles at North Park in 8 days (Ann).
    ''' </summary>
    Private Sub OpenTestDb()
        Dim file As String = Tmp.File("Chapter.mdb")
        Dim db As New clsDbo With {.DbName = file, .Chp_ID = 1}
        Assert.True(db.CreateDatabase(True), String.Join(" || ", Boxes.Shown))
        db.CloseDB()
        clsGlobals.Dbo.bIsDbSqlServer = False
        clsGlobals.Dbo.DbName = file
        Assert.True(clsGlobals.OpenDatabase(False), String.Join(" || ", Boxes.Shown))
        Assert.True(New clsRef With {.Firstname = "Ann", .Lastname = "Lee", .Clss = "1", .Email = "ann@example.org"}.AddtoDB(False, True))
        Assert.True(New clsRef With {.Firstname = "Bob", .Lastname = "Day", .Clss = "2", .Email = "bob@example.org"}.AddtoDB(False, True))
        Assert.True(New clsSchClub With {.Name = "Central"}.AddtoDB(False, True))
        Assert.True(New clsSchClub With {.Name = "North"}.AddtoDB(False, True))
        Assert.True(New clsLeague With {.League = "Boys Var", .Ref1Fee = 30, .Ref2Fee = 20}.AddtoDB(False, True))
        clsGlobals.frmMain.RefreshFrmAll2(False)
        Dim Org = Function(n As String) clsGlobals.XSchClubs.oItems.Values.Cast(Of clsSchClub).First(Function(s) s.Name = n).ItemID
        Assert.True(New clsTeam With {.SchClubID = Org("Central"), .League = "Boys Var", .NickName = "Eagles"}.AddtoDB(False, True))
        Assert.True(New clsTeam With {.SchClubID = Org("North"), .League = "Boys Var", .NickName = "Hawks"}.AddtoDB(False, True))
        Assert.True(New clsSite With {.SchClubID = Org("Central"), .GameSite = "Central Field", .GameSiteAddress = "1 Main St"}.AddtoDB(False, True))
        Assert.True(New clsSite With {.SchClubID = Org("North"), .GameSite = "North Park", .GameSiteAddress = "2 Oak St"}.AddtoDB(False, True))
        clsGlobals.frmMain.RefreshFrmAll2(False)
        AddGame("Eagles", "Hawks", "Central Field", Now.Date.AddDays(1).AddHours(18), "Lee", "Day")
        AddGame("Hawks", "Eagles", "North Park", Now.Date.AddDays(8).AddHours(10), "Lee")
        clsGlobals.frmMain.RefreshFrmAll2(False)
        clsGlobals.frmAll2.Show()
        clsGlobals.frmAll2.InitAllTables()
        Assert.True(Boxes.Shown.Count = 0, String.Join(" || ", Boxes.Shown))
    End Sub

    ''' <summary>A game saved as the game form saves it, with its refs (clsGame.PutRefs).</summary>
    Private Shared Sub AddGame(home As String, vis As String, site As String, dte As Date, ParamArray refs() As String)
        Dim Team = Function(n As String) clsGlobals.XTeams.oItems.Values.Cast(Of clsTeam).First(Function(t) t.NickName = n).ItemID
        Dim G As New clsGame With {.Home_ID = Team(home), .Visitor_ID = Team(vis), .GameDate = dte, .NumberRefs = 2, .HRFee = 30, .RefFee = 20, .GameType = "League",
                                   .Site_ID = clsGlobals.XSites.oItems.Values.Cast(Of clsSite).First(Function(s) s.GameSite = site).ItemID}
        For i = 1 To refs.Length
            G.AssRefs(i) = clsGlobals.XRefs.oItems.Values.Cast(Of clsRef).First(Function(r) r.Lastname = refs(i - 1)).ItemID
        Next
        Assert.True(G.AddtoDB(False, True))
    End Sub

    Private Shared Function MenuItem(name As String) As ToolStripItem
        Return GetType(formMain).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(clsGlobals.frmMain)
    End Function

    Private Shared Function Grid(name As String) As DataGridView
        Return DialogDriver.Ctl(clsGlobals.frmAll2, name)
    End Function

    Private Shared Sub ShowTab(name As String)
        CType(DialogDriver.Ctl(clsGlobals.frmAll2, "TC"), TabControl).SelectedTab = DialogDriver.Ctl(clsGlobals.frmAll2, name)
    End Sub

    ''' <summary>The export-field picker: every field, and for a text file comma delimited.</summary>
    Private Shared Sub AllFields(f As Form)
        DialogDriver.Ctl(f, "btnSelectAll").PerformClick()
        CType(DialogDriver.Ctl(f, "rbComma"), RadioButton).Checked = True
        DialogDriver.Ctl(f, "btnOK").PerformClick()
    End Sub

    ''' <summary>The save dialog of the list window (SF1), given a file name and confirmed.</summary>
    Private Shared Sub SaveAs(file As String)
        Dim SF1 As SaveFileDialog = GetType(formAllList).GetProperty("SF1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(clsGlobals.frmAll2)
        Dim fd = GetType(FileDialog)
        CType(fd.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(SF1), ComboBox).Text = file
        CType(fd.GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(SF1), Button).PerformClick()
    End Sub

    ''' <summary>A sheet's cells, row by row, each row's cells joined by |.</summary>
    Private Shared Function ReadSheet(Sh As Object) As List(Of String)
        Dim L As New List(Of String)
        Dim r As Integer = 1
        Do While Sh.Cells(r, 1).Value IsNot Nothing
            Dim c As Integer = 1, s As String = ""
            Do While Sh.Cells(r, c).Value IsNot Nothing
                s &= If(c > 1, "|", "") & Sh.Cells(r, c).Value.ToString
                c += 1
            Loop
            L.Add(s)
            r += 1
        Loop
        Return L
    End Function

    <Fact>
    Public Sub ListWindow_ShowsAndReloadsItsLists()
        OpenTestDb()
        clsGlobals.frmAll2.Hide()
        ' A ref added behind the list window's back shows once the toolbar's View button is clicked.
        Assert.True(New clsRef With {.Firstname = "Cy", .Lastname = "Dunn"}.AddtoDB(False, True))
        MenuItem("tsbShowListAllForm").PerformClick()
        Assert.True(clsGlobals.frmAll2.Visible)
        Assert.Equal({"Day", "Dunn", "Lee"}, Grid("DGRefs").Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Lastname").Value.ToString).OrderBy(Function(x) x))
        clsGlobals.frmAll2.Hide()
        MenuItem("tsmiViewAllList").PerformClick()
        Assert.True(clsGlobals.frmAll2.Visible)
        Assert.Equal(2, Grid("DGGames").Rows.Count)
        Assert.Empty(Boxes.Shown)
    End Sub

    <Theory>
    <InlineData("tsmiViewRefForm", "formRefAddEdit", "DGRefs")>
    <InlineData("tsmiViewSchoolClubs", "formSchClubAddEdit", "DGSchClubs")>
    <InlineData("tsmiViewTeams", "formTeamAddEdit", "DGTeams")>
    <InlineData("tsmiViewGames", "formGameAddEdit", "DGGames")>
    <InlineData("tsmiViewAssignments", "formAssAddEdit", "DGAsss")>
    Public Sub ViewForms_OpenOnTheListWindowsItems(item As String, form As String, dg As String)
        OpenTestDb()
        Dim Listed As New List(Of String), Shown As String = Nothing
        Using drv As New DialogDriver
            drv.Handle(form, Sub(f)
                                 Dim cmb As ComboBox = DialogDriver.Ctl(f, "cmbItems")
                                 Listed.AddRange(cmb.Items.Cast(Of Object).Select(Function(o) o.ToString))
                                 Shown = cmb.Text
                                 f.Close()
                             End Sub)
            MenuItem(item).PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        ' One entry per row of the list window's grid (refs, orgs, teams and games also offer "(new)").
        Dim NRows As Integer = Grid(dg).Rows.Count
        Assert.True(Listed.Count = NRows Or Listed.Count = NRows + 1, String.Join(",", Listed))
        Assert.True(NRows >= 2)
        Assert.Contains(Shown, Listed)
        Assert.Empty(Boxes.Shown)
    End Sub

    <Fact>
    Public Sub ToolBarAndStatusBar_HideAndShow()
        Dim m As formMain = clsGlobals.frmMain
        m.Show()
        For Each pair In {({"tsmiToolBar", "ToolStrip1"}), ({"tsmiStatusBar", "stbMain"})}
            Dim mi As ToolStripMenuItem = MenuItem(pair(0))
            Dim bar As Control = GetType(formMain).GetProperty(pair(1), BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m)
            mi.PerformClick()
            Assert.False(mi.Checked)
            Assert.False(bar.Visible)
            mi.PerformClick()
            Assert.True(mi.Checked)
            Assert.True(bar.Visible)
        Next
        m.Hide()
    End Sub

    <Theory>
    <InlineData("tsmiRefsExcel", "Refs", "Lastname", "Day|Lee")>
    <InlineData("tsmiSchClubsExcel", "SchoolClubs", "School", "Central|North")>
    <InlineData("tsmiTeamsExcel", "Teams", "NickName", "Eagles|Hawks")>
    <InlineData("tsmiGamesExcel", "Games", "GameSite", "Central Field|North Park")>
    <InlineData("tsmiAssignmentsExcel", "Assignments", "Ref", "Day, Bob|Lee, Ann|Lee, Ann|None")>
    <InlineData("tsbExcelCurrentTab", "Sites", "GameSite", "Central Field|North Park")>
    Public Sub ListToExcel_HoldsTheListsRows(item As String, sheet As String, column As String, expect As String)
        OpenTestDb()
        ShowTab("SitesTab")
        clsGlobals.blnEEAsk = True
        ' The workbook Excel is left showing is written by the stand-in to the folder Excel in the home.
        Dim Shown As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Excel", sheet & ".xlsx")
        IO.File.Delete(Shown)
        Using drv As New DialogDriver
            drv.Handle("ExcelExport2", AddressOf AllFields)
            MenuItem(item).PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Dim xl As Object = CreateObject("Excel.Application")
        Dim Rows = ReadSheet(xl.Workbooks.Open(Shown).Worksheets(1))
        Dim Col As Integer = Array.IndexOf(Rows(0).Split("|"c), column)
        Assert.True(Col >= 0, Rows(0))
        Assert.Equal(expect, String.Join("|", Rows.Skip(1).Select(Function(r) r.Split("|"c)(Col)).OrderBy(Function(x) x)))
        Assert.Empty(Boxes.Shown)
    End Sub

    <Theory>
    <InlineData("tsmiRefsText", "Lastname", "Day|Lee")>
    <InlineData("tsmiSchClubsText", "School", "Central|North")>
    <InlineData("tsmiTeamsText", "NickName", "Eagles|Hawks")>
    <InlineData("tsmiSitesText", "GameSite", "Central Field|North Park")>
    <InlineData("tsmiGamesText", "GameSite", "Central Field|North Park")>
    <InlineData("tsmiAssignmentsText", "Ref", "Day Bob|Lee Ann|Lee Ann|None")>
    <InlineData("tsbListCurrentTab", "NickName", "Eagles|Hawks")>
    Public Sub ListToText_HoldsTheListsRows(item As String, column As String, expect As String)
        OpenTestDb()
        ShowTab("TeamsTab")
        clsGlobals.blnEEAsk = True
        Dim file As String = Tmp.File("list.txt")
        Using drv As New DialogDriver
            drv.Handle("DialogForm", Sub(f) SaveAs(file))
            drv.Handle("ExcelExport2", AddressOf AllFields)
            MenuItem(item).PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Dim Lines = IO.File.ReadAllLines(file)
        Dim Col As Integer = Array.IndexOf(Lines(0).Split(","c), column)
        Assert.True(Col >= 0, Lines(0))
        Assert.Equal(expect, String.Join("|", Lines.Skip(1).Select(Function(r) r.Split(","c)(Col)).OrderBy(Function(x) x)))
        ' The end of the export is told in a box.
        Assert.Single(Boxes.Shown)
        Assert.Contains("written to: " & vbCrLf & file, Boxes.Shown(0))
    End Sub

    ''' <summary>ET's selection menu: ticks the rows whose text contains the part, then OK.</summary>
    Private Shared Sub PickRows(f As Form, part As String)
        Dim lb As ListBox = DialogDriver.Ctl(f, "lbAvl")
        For i = 0 To lb.Items.Count - 1
            If lb.Items(i).ToString.Contains(part) Then lb.SetSelected(i, True)
        Next
        DialogDriver.Ctl(f, "cmdSel").PerformClick()
        DialogDriver.Ctl(f, "btnOK").PerformClick()
    End Sub

    ''' <summary>An options dialog filled in, then the item picked in ET's menu.</summary>
    Private Shared Sub SelectOne(drv As DialogDriver, optionsForm As String, pick As String)
        drv.Handle(optionsForm, Sub(f)
                                    ' Items picked, default folder, files replaced, no field choice, no notices.
                                    For Each c As CheckBox In GetAll(f).OfType(Of CheckBox)
                                        If c.Name <> "chkLandscape" Then c.Checked = {"chkSelectRefs", "chkSelectTeams", "chkDefaultDirectory", "chkAutoReplaceExistingFiles"}.Contains(c.Name)
                                    Next
                                    DialogDriver.Ctl(f, "btnOK").PerformClick()
                                End Sub)
        drv.Handle("frmSelMenuS", Sub(m) PickRows(m, pick))
    End Sub

    ''' <summary>
    ''' Bob refs game 1 only; the Hawks play both games (against the Eagles). Only the picked item
    ''' gets a schedule file, with its games.
    ''' </summary>
    <Theory>
    <InlineData("tsmiRefSchedulesExcel", "formRefSchedExportOptions", "Day, Bob", "Bob_Day_Sched.xls", 1)>
    <InlineData("tsbExcelRefSch", "formRefSchedExportOptions", "Day, Bob", "Bob_Day_Sched.xls", 1)>
    <InlineData("tsmiRefSchedulesText", "formRefSchedExportOptions", "Day, Bob", "Bob_Day_Sched.html", 1)>
    <InlineData("tsmiTeamSchedulesExcel", "formTeamSchedExportOptions", "Hawks", "Hawks_Sched.xls", 2)>
    <InlineData("tsbExcelTeamSch", "formTeamSchedExportOptions", "Hawks", "Hawks_Sched.xls", 2)>
    <InlineData("tsmiTeamSchedulesText", "formTeamSchedExportOptions", "Hawks", "Hawks_Sched.html", 2)>
    Public Sub Schedules_OneFilePerPickedItemWithItsGames(item As String, optionsForm As String, pick As String, file As String, games As Integer)
        OpenTestDb()
        Using drv As New DialogDriver
            SelectOne(drv, optionsForm, pick)
            MenuItem(item).PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Dim Files = IO.Directory.GetFiles(Tmp.Folder, "*_Sched.*")
        Assert.Single(Files)
        Assert.EndsWith(file, Files(0))
        Dim Rows As List(Of String)
        If file.EndsWith("xls") Then
            Dim xl As Object = CreateObject("Excel.Application")
            Rows = ReadSheet(xl.Workbooks.Open(Files(0)).Worksheets(1)).Skip(1).ToList
        Else
            Rows = IO.File.ReadAllLines(Files(0)).Where(Function(l) l.Contains("Eagles")).ToList
        End If
        Assert.Equal(games, Rows.Count)
        Assert.All(Rows, Sub(r) Assert.Contains(pick, r))
        Assert.Single(Boxes.Shown)
        Assert.Contains("Completed:", Boxes.Shown(0))
        Assert.Contains("1 " & If(pick = "Hawks", "Team", "Ref") & " Schedules were written", Boxes.Shown(0))
    End Sub

    ''' <summary>
    ''' The picked item's schedule is written and handed to the default printer (Excel's PrintOut,
    ''' or the list window's text pages through a PrintDocument for a .txt schedule).
    ''' </summary>
    <Theory>
    <InlineData("tsmiPrintRefsExcel", "formRefSchedPrintOptions", "Day, Bob", "Bob_Day_Sched.xls")>
    <InlineData("tsmiPrintRefsText", "formRefSchedPrintOptions", "Day, Bob", "Bob_Day_Sched.txt")>
    <InlineData("tsmiPrintTeamExcel", "formTeamSchedPrintOptions", "Hawks", "Hawks_Sched.xls")>
    <InlineData("tsmiPrintTeamText", "formTeamSchedPrintOptions", "Hawks", "Hawks_Sched.txt")>
    Public Sub Print_WritesAndPrintsThePickedSchedule(item As String, optionsForm As String, pick As String, file As String)
        OpenTestDb()
        If file.EndsWith("xls") Then
            ' A schedule has the fields last chosen for a games export to Excel: here every one.
            clsGlobals.blnEEAsk = True
            Using drv As New DialogDriver
                drv.Handle("ExcelExport2", AddressOf AllFields)
                MenuItem("tsmiGamesExcel").PerformClick()
            End Using
        End If
        Dim PDFs As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim Before = If(IO.Directory.Exists(PDFs), IO.Directory.GetFiles(PDFs), {})
        clsGlobals.bTextFilesAsHtml = False
        Try
            Using drv As New DialogDriver
                SelectOne(drv, optionsForm, pick)
                MenuItem(item).PerformClick()
                Assert.Empty(drv.Errors)
            End Using
        Finally
            clsGlobals.bTextFilesAsHtml = True
        End Try
        Dim Files = IO.Directory.GetFiles(Tmp.Folder, "*_Sched.*")
        Assert.Single(Files)
        Assert.EndsWith(file, Files(0))
        Assert.True(Boxes.Shown.Count = 1, String.Join(" || ", Boxes.Shown))
        Assert.Contains("Completed:", Boxes.Shown(0))
        Assert.Contains("1 " & If(pick = "Hawks", "Team", "Ref") & " Schedules were Printed", Boxes.Shown(0))
        If Not file.EndsWith("xls") Then Return
        ' The printout (the default printer writes a PDF into ~/PDF) holds every column of the
        ' schedule, and game 1's time as a time.
        Dim Header = ReadSheet(CreateObject("Excel.Application").Workbooks.Open(Files(0)).Worksheets(1))(0).Split("|"c)
        Assert.Contains("GameSiteAddress", Header)
        Dim Text As String = ""
        For i = 1 To 300
            Dim Pdf = If(IO.Directory.Exists(PDFs), IO.Directory.GetFiles(PDFs), {}).Except(Before).FirstOrDefault
            If Pdf IsNot Nothing AndAlso New IO.FileInfo(Pdf).Length > 0 Then
                Threading.Thread.Sleep(500)
                Dim P = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Text = P.StandardOutput.ReadToEnd
                Exit For
            End If
            Threading.Thread.Sleep(100)
        Next
        Assert.All(Header, Sub(h) Assert.Contains(h, Text))
        Assert.Contains(New Date(1899, 12, 30, 18, 0, 0).ToShortTimeString(), Text)
        Assert.DoesNotContain("1899", Text)
    End Sub

    <Fact>
    Public Sub PrinterSetup_KeepsThePageSettingsChosen()
        Using drv As New DialogDriver
            drv.Handle("DialogForm", Sub(f)
                                         For Each c As Control In GetAll(f)
                                             If TypeOf c Is RadioButton AndAlso c.Text.Replace("&", "").Contains("Landscape") Then CType(c, RadioButton).Checked = True
                                         Next
                                         CType(f.AcceptButton, Button).PerformClick()
                                     End Sub)
            MenuItem("tsmiPrinterSetup").PerformClick()
            Assert.Empty(drv.Errors)
        End Using
        Assert.True(clsGlobals.PSDPageSettings.Landscape)
        Assert.Empty(Boxes.Shown)
        clsGlobals.PSDPageSettings.Landscape = False
    End Sub

    Private Shared Function GetAll(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(GetAll(x)))
    End Function

    <Fact>
    Public Sub Tools_OpenTheirForms()
        OpenTestDb()
        Dim Opened As New List(Of String)
        Using drv As New DialogDriver
            For Each f In {"formCreateTeams", "formCreateGames", "formSetAssignments", "formAbout"}
                drv.Handle(f, Sub(x)
                                  Opened.Add(x.GetType.Name)
                                  x.Close()
                              End Sub)
            Next
            For Each mi In {"tsmiCreateTeams", "tsmiCreateGames", "tsmiSetAssignments", "AboutToolStripMenuItem"}
                MenuItem(mi).PerformClick()
            Next
            Assert.Empty(drv.Errors)
        End Using
        Assert.Equal({"formCreateTeams", "formCreateGames", "formSetAssignments", "formAbout"}, Opened)
        Assert.Empty(Boxes.Shown)
    End Sub

    ''' <summary>
    ''' Help: the help file sits beside the program. The web pages go to the desktop's opener
    ''' (xdg-open).
    ''' </summary>
    <Fact>
    Public Sub Help_FileBesideTheProgramAndWebPagesOpened()
        ' The program's HelpFile is beside its start-up program (here the test host), so the file is
        ' looked for beside RefSched.exe.
        Dim Chm As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RefSchedHelp.chm")
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(Chm), 0, 4))
        ' Its index holds the keywords the Blocks and School/Club forms ask for.
        Dim Index As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../005_RefSched/help/Index.hhk"))
        Assert.All({"Blocks", "School/Clubs"}, Sub(k) Assert.Contains("<param name=""Name"" value=""" & k & """>", Index))
        For Each mi In {"tsmiHelpContents", "tsmiHelpIndex", "tsbHelp"}
            MenuItem(mi).PerformClick()
        Next
        ' The desktop's opener here only notes the address it is given.
        Dim Dir As String = Tmp.File("bin"), Log As String = Tmp.File("opened.txt")
        IO.Directory.CreateDirectory(Dir)
        IO.File.WriteAllText(IO.Path.Combine(Dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Log & "'" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(Dir, "xdg-open")).WaitForExit()
        Dim Path0 As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Dir & ":" & Path0)
        MenuItem("RefSchedulerWebPageToolStripMenuItem").PerformClick()
        MenuItem("RefSchedulerOnlineViewerToolStripMenuItem").PerformClick()
        For i = 1 To 50
            If IO.File.Exists(Log) AndAlso IO.File.ReadAllLines(Log).Length = 2 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Environment.SetEnvironmentVariable("PATH", Path0)
        Assert.Equal({"https://www.selrorex.com/Ref_Scheduler.aspx", "https://www.selrorex.com/Ref_Schedule_Viewer.aspx"}, IO.File.ReadAllLines(Log).OrderBy(Function(x) x.Length))
        Assert.Empty(Boxes.Shown)
    End Sub
End Class
