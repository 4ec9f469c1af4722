Option Strict Off
Imports System.Reflection
Imports RSCode
Imports RefSched
Imports Xunit

''' <summary>
''' The list window (clsGlobals.frmAll2: nine tabs, filters, sorts, canned reports),
''' assignments (game and assignment forms, Set Assignments, Auto Assign, paid/not-paid report),
''' web announcements and the calendar, on a database made through the program.
''' </summary>
<Collection("RefSched globals")>
Public Class RefSchedListsTests
    Implements IDisposable

    Private ReadOnly Tmp As New TempFolder
    Private ReadOnly Boxes As New MsgBoxCatcher

    Public Sub New()
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        clsGlobals.Pref.InitKeyWords()
        clsGlobals.Pref.DBDir = Tmp.Folder
        clsGlobals.Pref.Display_mmddyy_Date = "MM/dd/yy"
        clsGlobals.Dbo.Display_mmddyy = "mm/dd/yy"
        clsGlobals.DBPrefs = New clsDBPrefs
        FreshListWindow()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The shared windows are left as a first start has them, for the tests that follow.
        clsGlobals.Cal.fCal.Hide()
        FreshListWindow()
        Application.DoEvents()
        clsGlobals.Dbo.CloseDB()
        Boxes.Dispose()
        Tmp.Dispose()
    End Sub

    ''' <summary>
    ''' Refs Ann (class 1, all paid up), Bob (class 2, dues not paid, fees owed, no email) and Cy
    ''' (class A, inactive, no games); orgs Central and North; teams Eagles (Central), Hawks and Owls (North);
    ''' two sites; game 1 Eagles-Hawks tomorrow (Ann, Bob), game 2 Hawks-Owls in 10 days (Ann, one
    ''' slot open), game 3 Eagles-Owls 5 days ago, won by the home side (Bob, not paid).
    ''' </summary>
    Private Sub OpenTestDb()
        Dim file As String = Tmp.File("RefSched.mdb")
        Dim db As New clsDbo With {.DbName = file, .Chp_ID = 1}
        Assert.True(db.CreateDatabase(True), String.Join(" || ", Boxes.Shown))
        Assert.True(db.Open(), String.Join(" || ", Boxes.Shown))
        Dim T0 As Date = Now.Date.AddHours(18)
        For Each s As String In {
            "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Class,City,DuesPaid,FeesOwed,FeesDue,MeetingsAttended,RulesIntAttended,Email,TimeAvailable,StreetAddr) values (1,1,'Ann','Lee','Y','1','Aton','Y',0,0,6,'Y','ann@example.org','9:00 AM','')",
            "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Class,City,DuesPaid,FeesOwed,FeesDue,MeetingsAttended,RulesIntAttended,Email,TimeAvailable,StreetAddr) values (1,2,'Bob','Day','Y','2','Bton','N',10,5,2,'N','','6:00 PM','')",
            "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Class,City,DuesPaid,FeesOwed,FeesDue,MeetingsAttended,RulesIntAttended,Email,TimeAvailable,StreetAddr) values (1,3,'Cy','Dunn','N','A','Bton','Y',0,0,6,'Y','cy@example.org','','')",
            "Insert into RS_SchClubs (Chp_ID,DID,SchClubName) values (1,1,'Central')",
            "Insert into RS_SchClubs (Chp_ID,DID,SchClubName) values (1,2,'North')",
            "Insert into RS_Leagues (Chp_ID,DID,League,Ref1Fee,Ref2Fee) values (1,1,'Boys Var',30,20)",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,1,1,'Boys Var','Eagles')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,2,2,'Boys Var','Hawks')",
            "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,3,2,'Boys Var','Owls')",
            "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite,GameSiteAddress) values (1,1,1,'Central Field','1 Main St')",
            "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite,GameSiteAddress) values (1,2,2,'North Park','2 Oak St')"}
            db.GenNonQuerySql(s)
        Next
        db.CloseDB()
        clsGlobals.Dbo.bIsDbSqlServer = False
        clsGlobals.Dbo.DbName = file
        Assert.True(clsGlobals.OpenDatabase(False), String.Join(" || ", Boxes.Shown))
        ' Games are saved as the game form saves them, with every ref slot (clsGame.PutRefs).
        AddGame(1, 2, T0.AddDays(1), 2, 1, "", {1, 2}, {"", "NCPR"})
        AddGame(2, 3, T0.AddDays(10), 2, 2, "", {1, 0}, {"N", ""})
        AddGame(1, 3, T0.AddDays(-5), 1, 1, "H", {2}, {"NCR"})
        clsGlobals.XGames.GetItemsFromDB()
        clsGlobals.XAsss.GetItemsFromDB()
        ' As after an open: every list is to be loaded when the window first shows.
        clsGlobals.blnRefsChanged = True : clsGlobals.blnSchClubsChanged = True : clsGlobals.blnLeaguesChanged = True
        clsGlobals.blnTeamsChanged = True : clsGlobals.blnSitesChanged = True : clsGlobals.blnGamesChanged = True
        clsGlobals.blnAsssChanged = True : clsGlobals.blnPlayersChanged = True : clsGlobals.blnVideosChanged = True
        clsGlobals.frmAll2.Show()
        clsGlobals.frmAll2.InitAllTables()
        ' Boxes of list loads that an earlier test's window events queued while its database was closed.
        Boxes.Shown.Clear()
    End Sub

    ''' <summary>
    ''' The list window and the chapter preferences are shared: a test starts from fresh ones, as a
    ''' first start has them (an earlier test's filters, report choices, sort keys or preferences
    ''' would change the lists).
    ''' </summary>
    Private Shared Sub FreshListWindow()
        clsGlobals.frmAll2.Hide()
        clsGlobals.frmAll2 = New formAllList
        clsGlobals.bFirstGameShow = True
        clsGlobals.dtFeesDueDate = Nothing
        ' Mono leaves other windows disabled after a modal form that hid itself (Sub Main's Idle
        ' handler re-enables them in the program, the same toggle here).
        clsGlobals.Cal.fCal.Enabled = False
        clsGlobals.Cal.fCal.Enabled = True
    End Sub

    ''' <summary>A game with its refs; flags per slot: N notified, C confirmed, P paid, R reminded.</summary>
    Private Shared Sub AddGame(home As Integer, vis As Integer, dte As Date, nRefs As Integer, site As Integer, winner As String, refs() As Integer, flags() As String)
        Dim G As New clsGame With {.Home_ID = home, .Visitor_ID = vis, .GameDate = dte, .NumberRefs = nRefs, .Site_ID = site,
                                   .HRFee = 30, .RefFee = 20, .GameType = "League"}
        If winner <> "" Then G.Winner = winner : G.Score = "2-1"
        For i = 1 To refs.Length
            G.AssRefs(i) = refs(i - 1)
            G.NotfRefs(i) = flags(i - 1).Contains("N")
            G.ConfRefs(i) = flags(i - 1).Contains("C")
            G.PaidRefs(i) = flags(i - 1).Contains("P")
            G.RemdRefs(i) = flags(i - 1).Contains("R")
            G.Pay(i) = If(i = 1, 30, 20)
        Next
        Assert.True(G.AddtoDB(False, True))
    End Sub

    Private Shared Function Ctl(name As String) As Object
        Return DialogDriver.Ctl(clsGlobals.frmAll2, name)
    End Function

    Private Shared Function Rows(grid As String) As List(Of DataGridViewRow)
        Return CType(Ctl(grid), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
    End Function

    Private Shared Function Col(grid As String, column As String) As List(Of String)
        Return Rows(grid).Select(Function(r) If(IsDBNull(r.Cells(column).Value), "", r.Cells(column).Value.ToString)).ToList()
    End Function

    Private Shared Function Q(sql As String) As String
        Dim t As DataTable = clsGlobals.Dbo.GetTab(sql, "Q")
        Return String.Join(";", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray.Select(Function(v) v.ToString))))
    End Function

    ''' <summary>Game_ID,Pos,Ref_ID plus one flag column of the used ref slots.</summary>
    Private Shared Function Slots(Optional flag As String = "Paid") As String
        Return Q("Select A.Game_ID,A.Pos,A.Ref_ID,A." & flag & " from RS_RefGame A, RS_Games G where A.Game_ID=G.Game_ID and A.Pos<=G.NumberRefs order by A.Game_ID,A.Pos")
    End Function

    ''' <summary>Runs a private handler of a form the way its control's event runs it.</summary>
    Private Shared Sub Raise(target As Object, handler As String, e As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {target, e})
    End Sub

    ''' <summary>Shows the grid's tab and makes the row the current one, as a click on it does.</summary>
    Private Shared Function Pick(grid As String, row As Integer) As DataGridView
        Dim DG As DataGridView = Ctl(grid)
        CType(Ctl("TC"), TabControl).SelectedTab = DG.Parent
        DG.CurrentCell = DG.Rows(row).Cells(1)
        Return DG
    End Function

    ''' <summary>Clicks a button of the list window on its own tab (a hidden button does not click).</summary>
    Private Shared Sub Click(button As String)
        Dim b As Control = Ctl(button)
        Dim p As Control = b.Parent
        While Not TypeOf p Is TabPage
            p = p.Parent
        End While
        CType(Ctl("TC"), TabControl).SelectedTab = p
        CType(b, Button).PerformClick()
    End Sub

    Private Shared Function HeaderClick(DG As DataGridView, column As String) As DataGridViewCellMouseEventArgs
        Return New DataGridViewCellMouseEventArgs(DG.Columns(column).Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Function

    ''' <summary>ET's selection menu: ticks the rows whose text contains one of the parts, then OK.</summary>
    Private Shared Sub PickRows(f As Form, ParamArray parts() As String)
        Dim lb As ListBox = DialogDriver.Ctl(f, "lbAvl")
        For i = 0 To lb.Items.Count - 1
            Dim t As String = lb.Items(i).ToString
            If parts.Any(Function(p) t.Contains(p)) Then lb.SetSelected(i, True)
        Next
        DialogDriver.Ctl(f, "cmdSel").PerformClick()
        DialogDriver.Ctl(f, "btnOK").PerformClick()
    End Sub

    <Fact>
    Public Sub RefsTab_CannedReports()
        OpenTestDb()
        Dim cmb As ComboBox = Ctl("cmbFunctionsRefs")
        Dim expect = {"Day,Dunn,Lee", "Dunn", "Day", "Day,Lee", "Day", "Day", "Day", "Day,Lee", "Lee", "Lee", "Lee", "Day", "Day"}
        Using drv As New DialogDriver
            ' "Assignments Not Paid" asks for the due date: games up to 3 days ahead.
            drv.Handle("formRefFeesDueDate", Sub(f)
                                                 CType(DialogDriver.Ctl(f, "dtpFeesDueDate"), DateTimePicker).Value = Today.AddDays(3)
                                                 DialogDriver.Ctl(f, "btnOK").PerformClick()
                                             End Sub)
            For i = 0 To expect.Length - 1
                cmb.SelectedIndex = i
                Assert.Equal(expect(i), String.Join(",", Col("DGRefs", "Lastname").OrderBy(Function(x) x)))
                If i = 3 Then Assert.Equal({"2", "2"}, Col("DGRefs", "NumGames"))
                If i = 7 Then
                    Assert.Equal(Today.AddDays(3), clsGlobals.dtFeesDueDate)
                    Assert.Equal({"1", "1"}, Col("DGRefs", "NotPaidCount:" & Format(Today.AddDays(3), clsGlobals.Pref.Display_mmddyy_Date)))
                End If
                If i = 9 Then Assert.Equal({"2"}, Col("DGRefs", "NotConfirmedCount"))
            Next
            Assert.Empty(drv.Errors)
        End Using
        Assert.Empty(Boxes.Shown)
    End Sub

    <Fact>
    Public Sub RefsTab_FiltersAvailableTimeAndSort()
        OpenTestDb()
        Dim cls As ComboBox = Ctl("ddlRefsClass")
        cls.SelectedItem = "2"
        Assert.Equal({"Day"}, Col("DGRefs", "Lastname"))
        ' A value that begins like "ALL" stays the one chosen.
        cls.SelectedItem = "A"
        Assert.Equal({"Dunn"}, Col("DGRefs", "Lastname"))
        cls.SelectedIndex = 0
        ' Refs available at 10 AM: only Ann (from 9 AM); Bob starts at 6 PM, Cy has no time.
        CType(Ctl("dtStartTime"), DateTimePicker).Value = Today.AddHours(10)
        CType(Ctl("chkAvailableTime"), CheckBox).Checked = True
        Assert.Equal({"Lee"}, Col("DGRefs", "Lastname"))
        CType(Ctl("chkAvailableTime"), CheckBox).Checked = False
        ' A click on the City header: the grid sorts, and the next load orders its SQL the same way.
        Dim DG As DataGridView = Ctl("DGRefs")
        DG.Sort(DG.Columns("City"), ComponentModel.ListSortDirection.Ascending)
        Raise(clsGlobals.frmAll2, "DGRefs_ColumnHeaderMouseClick", HeaderClick(DG, "City"))
        clsGlobals.frmAll2.InitAllTables()
        Assert.Equal({"Aton", "Bton", "Bton"}, clsGlobals.frmAll2.TblRefs.Rows.Cast(Of DataRow).Select(Function(r) r("City").ToString))
        ' Photos: Ann's 100x80 picture is listed as a 50 pixel high thumbnail.
        Using ms As New IO.MemoryStream
            Call New Bitmap(100, 80).Save(ms, Imaging.ImageFormat.Png)
            clsGlobals.Dbo.SaveImageToDatabase(ms.ToArray, 1, 1)
        End Using
        CType(Ctl("chkShowImage"), CheckBox).Checked = False
        CType(Ctl("chkShowImage"), CheckBox).Checked = True
        Dim img = clsGlobals.frmAll2.TblRefs.Rows.Cast(Of DataRow).First(Function(r) r("Lastname") = "Lee")("Image_Content")
        Assert.Equal(New Size(62, 50), Image.FromStream(New IO.MemoryStream(CType(img, Byte()))).Size)
        CType(Ctl("chkShowImage"), CheckBox).Checked = False
        Assert.Empty(Boxes.Shown)
    End Sub

    <Fact>
    Public Sub OtherTabs_ListsFiltersAndReports()
        OpenTestDb()
        Assert.Equal({"Central", "North"}, Col("DGSchClubs", clsGlobals.DBPrefs.strOrgType).OrderBy(Function(x) x))
        Assert.Equal({"Boys Var"}, Col("DGLeagues", "League"))
        Assert.Equal({"Central Field", "North Park"}, Col("DGSites", "GameSite").OrderBy(Function(x) x))
        CType(Ctl("ddlTeamsSchClub"), ComboBox).SelectedItem = "North"
        Assert.Equal({"Hawks", "Owls"}, Col("DGTeams", "NickName").OrderBy(Function(x) x))
        CType(Ctl("ddlTeamsSchClub"), ComboBox).SelectedIndex = 0
        ' Team records: Eagles beat Owls at home.
        CType(Ctl("cmbFunctionsTeams"), ComboBox).SelectedIndex = 1
        Assert.Equal({"Eagles|1|0|0", "Owls|0|1|0"}, Rows("DGTeams").Select(Function(r) r.Cells("NickName").Value & "|" & r.Cells("Wins").Value & "|" & r.Cells("Losses").Value & "|" & r.Cells("Ties").Value))

        ' Games from today on; those with an open slot; those with an inactive ref (once Cy takes the open slot).
        Assert.Equal({"1", "2"}, Col("DGGames", "GID"))
        Dim fg As ComboBox = Ctl("cmbFunctionsGames")
        fg.SelectedIndex = 1
        Assert.Equal({"2"}, Col("DGGames", "GID"))
        clsGlobals.Dbo.GenNonQuerySql("Update RS_RefGame Set Ref_ID=3 where Game_ID=2 and Pos=2")
        fg.SelectedIndex = 2
        Assert.Equal({"2"}, Col("DGGames", "GID"))
        fg.SelectedIndex = 0
        ' Up to today; then all dates, and a click on the Game-Date header sorts by date descending.
        CType(Ctl("ddlGamesOnOrAfter"), ComboBox).SelectedIndex = 3
        Assert.Equal({"3"}, Col("DGGames", "GID"))
        CType(Ctl("ddlGamesDate"), ComboBox).SelectedIndex = 0
        Dim DG As DataGridView = Ctl("DGGames")
        Raise(clsGlobals.frmAll2, "DGGames_ColumnHeaderMouseClick", HeaderClick(DG, "Game_Date"))
        Assert.Equal({"2", "1", "3"}, Col("DGGames", "GID"))
        ' On the day of game 1: a game at the next midnight is not on it.
        AddGame(1, 3, Now.Date.AddDays(2), 1, 1, "", {0}, {""})
        clsGlobals.XGames.GetItemsFromDB()
        CType(Ctl("ddlGamesOnOrAfter"), ComboBox).SelectedIndex = 1
        Dim dd As ComboBox = Ctl("ddlGamesDate")
        dd.SelectedIndex = dd.FindStringExact(Now.Date.AddDays(1).ToString(clsGlobals.Pref.Display_mmddyy_Date))
        Assert.Equal({"1"}, Col("DGGames", "GID"))
        Assert.Empty(Boxes.Shown)
    End Sub

    <Fact>
    Public Sub AssignmentsTab_ReportsAndMarkDisplayedPaid()
        OpenTestDb()
        Dim f As ComboBox = Ctl("cmbFunctionsAsss")
        ' The used slots of today's and later games; without a ref; not notified; not paid (with the total).
        Assert.Equal({"11", "12", "21", "22"}, Col("DGAsss", "AID"))
        f.SelectedIndex = 1 : Assert.Equal({"22"}, Col("DGAsss", "AID"))
        f.SelectedIndex = 3 : Assert.Equal({"11"}, Col("DGAsss", "AID"))
        f.SelectedIndex = 6 : Assert.Equal({"11", "21"}, Col("DGAsss", "AID"))
        Assert.Equal(FormatCurrency(60, -1, TriState.UseDefault, TriState.True, TriState.True), CType(Ctl("lblAmtNotPaid"), Label).Text)
        ' Mark the displayed ones paid (answered Yes), then all displayed back to not paid.
        Boxes.Answer = DialogResult.Yes
        f.SelectedIndex = 7
        Assert.Equal("1,1,1,Y;1,2,2,Y;2,1,1,Y;2,2,0,N;3,1,2,N", Slots())
        f.SelectedIndex = 8
        Assert.Equal("1,1,1,N;1,2,2,N;2,1,1,N;2,2,0,N;3,1,2,N", Slots())
        ' Clear All, the undisplayed past game included.
        Click("btnClearAsssAll")
        Assert.Equal("1,1,0;1,2,0;2,1,0;2,2,0;3,1,0", RefsOf())
        Assert.Equal({"Delete Confirm.|Clear all Assignments (Including Undisplayed Assignments)?", "Assignments Cleared.|All Assignments Cleared."}, Boxes.Shown.Skip(2))
    End Sub

    <Fact>
    Public Sub AssignByHand_OnTheGameForm()
        OpenTestDb()
        Pick("DGGames", 1)
        Boxes.Answer = DialogResult.Yes
        Using drv As New DialogDriver
            drv.Handle("formGameAddEdit", Sub(f)
                                              CType(DialogDriver.Ctl(f, "cmbRef2"), ComboBox).SelectedItem = "Day, Bob"
                                              CType(DialogDriver.Ctl(f, "chkNRef2"), CheckBox).Checked = True
                                              DialogDriver.Ctl(f, "cmdSave").PerformClick()
                                              DialogDriver.Ctl(f, "cmdClose").PerformClick()
                                          End Sub)
            Click("btnDisplayGames")
            Assert.Empty(drv.Errors)
        End Using
        Assert.Equal("1,1,1,N;1,2,2,Y;2,1,1,Y;2,2,2,Y;3,1,2,Y", Slots("Notified"))
        Assert.Contains("Day, Bob", Col("DGGames", "Ref2"))
    End Sub

    Private Shared Function RefsOf() As String
        Return Q("Select A.Game_ID,A.Pos,A.Ref_ID from RS_RefGame A, RS_Games G where A.Game_ID=G.Game_ID and A.Pos<=G.NumberRefs order by A.Game_ID,A.Pos")
    End Function

    <Fact>
    Public Sub ClearAssignments_SelectedAndDisplayed_ThenAssignOnTheAssignmentForm()
        OpenTestDb()
        ' Clear the selected assignment (Ann on game 1), then all displayed "not confirmed" ones (Ann on game 2).
        Boxes.Answer = DialogResult.Yes
        Dim DG As DataGridView = Pick("DGAsss", 0)
        DG.ClearSelection()
        DG.Rows(0).Selected = True
        Click("btnClearAsss")
        CType(Ctl("cmbFunctionsAsss"), ComboBox).SelectedIndex = 4
        Click("btnClearAsssAllDisplayed")
        Assert.Equal("1,1,0;1,2,2;2,1,0;2,2,0;3,1,2", RefsOf())
        CType(Ctl("cmbFunctionsAsss"), ComboBox).SelectedIndex = 0

        ' By hand on the assignment form: Bob takes game 2's second slot, confirmed.
        Pick("DGAsss", 3)
        Using drv As New DialogDriver
            drv.Handle("formAssAddEdit", Sub(f)
                                             CType(DialogDriver.Ctl(f, "cmbRef1"), ComboBox).SelectedItem = "Day, Bob"
                                             CType(DialogDriver.Ctl(f, "chkCRef1"), CheckBox).Checked = True
                                             DialogDriver.Ctl(f, "cmdSave").PerformClick()
                                             DialogDriver.Ctl(f, "cmdClose").PerformClick()
                                         End Sub)
            Click("btnDisplayAsss")
            Assert.Empty(drv.Errors)
        End Using
        Assert.Equal("1,1,0,N;1,2,2,Y;2,1,0,N;2,2,2,Y;3,1,2,Y", Slots("Confirmed"))
        Assert.Contains(Boxes.Shown, Function(b) b.StartsWith("Assignment Saved|"))
    End Sub

    <Fact>
    Public Sub SetAssignments_RefStatusAndPaidOnOrBefore()
        OpenTestDb()
        Boxes.Answer = DialogResult.Yes
        ' The form's own dialogs are driven by a second driver: a timer does not tick again inside its own tick.
        Using drv As New DialogDriver, menu As New DialogDriver
            menu.Handle("formSetAssignments", Sub(f)
                                              End Sub)
            drv.Handle("formSetAssignments", Sub(f)
                                                 ' Cy takes the open slot of game 2.
                                                 CType(DialogDriver.Ctl(f, "cmbRef"), ComboBox).SelectedItem = "Dunn, Cy"
                                                 menu.Handle("frmSelMenuS", Sub(m) PickRows(m, "None"))
                                                 DialogDriver.Ctl(f, "btnSetAssignments").PerformClick()
                                                 ' All of Ann's and Cy's slots are marked reminded.
                                                 CType(DialogDriver.Ctl(f, "ddlSetFunctionType"), ComboBox).SelectedItem = "Reminded"
                                                 menu.Handle("frmSelMenuS", Sub(m) PickRows(m, "Lee, Ann", "Dunn, Cy"))
                                                 DialogDriver.Ctl(f, "btnSelect").PerformClick()
                                                 ' Everything up to the day after tomorrow is paid.
                                                 CType(DialogDriver.Ctl(f, "dtpPaidOnorBefore"), DateTimePicker).Value = Today.AddDays(2)
                                                 DialogDriver.Ctl(f, "btnRefGamesPaidOnorBefore").PerformClick()
                                                 DialogDriver.Ctl(f, "btnOK").PerformClick()
                                             End Sub)
            Click("btnSetAssignments")
            Assert.True(drv.Errors.Count = 0, String.Join(vbLf, drv.Errors))
            Assert.True(menu.Errors.Count = 0, String.Join(vbLf, menu.Errors))
        End Using
        Assert.Equal("1,1,1,Y;1,2,2,Y;2,1,1,Y;2,2,3,Y;3,1,2,Y", Slots("ReminderSent"))
        Assert.Equal("1,1,1,Y;1,2,2,Y;2,1,1,N;2,2,3,N;3,1,2,Y", Slots("Paid"))
        Assert.Contains(Boxes.Shown, Function(b) b.StartsWith("1 Assignments Changed|1 Assignments changed to Dunn, Cy."))
        Assert.Contains("Lee, Ann; Dunn, Cy", String.Join("; ", Col("DGAsss", "Ref")))
    End Sub

    <Fact>
    Public Sub AutoAssign_FillsOpenSlotsWithTheNextRefWithoutAGameThatDay()
        OpenTestDb()
        Dim f As New formSetAssignments
        f.Show()
        ' Ann ranks first (class 1) but has game 2 already; Bob (class 2) is next.
        DialogDriver.Ctl(f, "btnAutoAssign").PerformClick()
        ' With "all refs" or "all assignments" unticked and none picked, Auto Assign does nothing.
        CType(DialogDriver.Ctl(f, "chkAllRefs"), CheckBox).Checked = False
        DialogDriver.Ctl(f, "btnAutoAssign").PerformClick()
        CType(DialogDriver.Ctl(f, "chkAllRefs"), CheckBox).Checked = True
        CType(DialogDriver.Ctl(f, "chkAllAsss"), CheckBox).Checked = False
        DialogDriver.Ctl(f, "btnAutoAssign").PerformClick()
        f.Close()
        Assert.Equal("1,1,1;1,2,2;2,1,1;2,2,2;3,1,2", RefsOf())
        Assert.Equal({"Auto Assign Complete.|1 Assignments have been made."}, Boxes.Shown)
    End Sub

    <Fact>
    Public Sub PaidNotPaidReport_ToExcel()
        OpenTestDb()
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Tmp.Folder)
        Boxes.Answer = DialogResult.No
        Try
            Dim f As New formSetAssignments
            f.Show()
            ' "Show menus?" answered No: the preset layout goes straight to Excel.
            DialogDriver.Ctl(f, "btnPaidNotPaidTotals").PerformClick()
            f.Close()
        Finally
            Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Nothing)
        End Try
        Using xl As New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Tmp.File("Assignments_Report.xlsx") & ";Extended Properties=""Excel 12.0;HDR=YES;""")
            xl.Open()
            Dim rws = MDACreatorTests.Rows(xl, "Select Ref, Paid, Fee From [Assignments_Report$]")
            ' Per ref and paid flag: the slots, their sum, the ref's sum; Bob has 20 paid and 30 not paid.
            Assert.Contains("Day, Bob|N|30", rws)
            Assert.Contains("Day, Bob|Y|20", rws)
            Assert.Contains("Day, Bob||50", rws)
            Assert.Contains("Lee, Ann||60", rws)
            Assert.Contains("None||20", rws)
        End Using
    End Sub

    <Fact>
    Public Sub WebAnnouncements_AddUpdateDelete()
        OpenTestDb()
        Dim f As New formAnnAddEdit
        f.Show()
        CType(DialogDriver.Ctl(f, "txtMessage"), TextBox).Text = "Clinic on Monday"
        DialogDriver.Ctl(f, "btnAdd").PerformClick()
        CType(DialogDriver.Ctl(f, "txtMessage"), TextBox).Text = "Clinic moved to Tuesday"
        CType(DialogDriver.Ctl(f, "chkHideAnn"), CheckBox).Checked = True
        DialogDriver.Ctl(f, "btnUpdate").PerformClick()
        Assert.Equal("1,Clinic moved to Tuesday,Y,1", Q("Select DID,Message,Ann_Hide,Chp_ID from RS_Announcements"))
        ' An empty text is refused.
        CType(DialogDriver.Ctl(f, "txtMessage"), TextBox).Text = " "
        DialogDriver.Ctl(f, "btnAdd").PerformClick()
        DialogDriver.Ctl(f, "btnDelete").PerformClick()
        f.Close()
        Assert.Equal("", Q("Select Message from RS_Announcements"))
        Assert.Equal({"|Announcement ID: 1 was Added.", "|Announcement ID: 1 was updated.", "Text is missing.|No Text is in the Announcement.", "| Announcement: 1 was Deleted."}, Boxes.Shown)
    End Sub

    <Fact>
    Public Sub Calendar_PerRefTeamSite_MonthsAndExport()
        OpenTestDb()
        With clsGlobals.Pref
            .bCalFilesAsHtml = True
            .RefExDir = Tmp.Folder : .TeamExDir = Tmp.Folder : .SiteExDir = Tmp.Folder
        End With
        Dim TC As TabControl = Ctl("TC")
        Dim Cal = clsGlobals.Cal
        ' From the Refs tab, the selected ref's calendar.
        TC.SelectedTab = Ctl("RefsTab")
        Dim DGR As DataGridView = Ctl("DGRefs")
        DGR.CurrentCell = DGR.Rows(2).Cells("Lastname")
        clsGlobals.frmMain.ShowCalendar()
        Assert.Equal("Lee, Ann", DialogDriver.Ctl(Cal.fCal, "ddlGamesRef").Text)
        Dim m0 As String = Cal.strMonths(Cal.IMonth - 1)
        Dim html As String = IO.File.ReadAllText(Tmp.File("Ann_Lee_Sched_Cal_" & m0 & ".html"))
        Assert.Contains("Game GID: 1,", html)
        ' Another ref picked in the calendar; the next and previous ref buttons step through the list.
        Dim cr As ComboBox = DialogDriver.Ctl(Cal.fCal, "ddlGamesRef")
        cr.SelectedItem = "Day, Bob"
        Dim bob As String = IO.File.ReadAllText(Tmp.File("Bob_Day_Sched_Cal_" & m0 & ".html"))
        Assert.Contains("Game GID: 1,", bob)
        Assert.DoesNotContain("Game GID: 2,", bob)
        Dim i0 As Integer = cr.SelectedIndex
        DialogDriver.Ctl(Cal.fCal, "btnNextRef").PerformClick()
        Assert.Equal((i0 + 1) Mod cr.Items.Count, cr.SelectedIndex)
        DialogDriver.Ctl(Cal.fCal, "btnPrevRef").PerformClick()
        Assert.Equal("Day, Bob", cr.Text)
        cr.SelectedItem = "Lee, Ann"
        ' Next month and back again; every month of the ref's games is exported.
        Dim first As Integer = Cal.IMonth
        DialogDriver.Ctl(Cal.fCal, "btnNextMonth").PerformClick()
        Assert.Equal(Math.Min(first + 1, Cal.ILastMonth), Cal.IMonth)
        DialogDriver.Ctl(Cal.fCal, "btnPrevMonth").PerformClick()
        Assert.Equal(first, Cal.IMonth)
        Raise(Cal.fCal, "tsmiExport_Click", EventArgs.Empty)
        For m = Cal.IFirstMonth To Cal.ILastMonth
            Assert.True(IO.File.Exists(Tmp.File("Ann_Lee_Sched_Cal_" & Cal.strMonths(m - 1) & ".html")), String.Join(",", IO.Directory.GetFiles(Tmp.Folder)))
        Next
        Assert.Contains("2 Games over", Boxes.Shown.Last)
        Assert.Contains("Game GID: 2,", String.Join("", IO.Directory.GetFiles(Tmp.Folder, "Ann_Lee_*.html").Select(Function(x) IO.File.ReadAllText(x))))
        ' A team's, then a site's calendar.
        TC.SelectedTab = Ctl("TeamsTab")
        Dim DGT As DataGridView = Ctl("DGTeams")
        DGT.CurrentCell = DGT.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("NickName").Value = "Owls").Cells("NickName")
        clsGlobals.frmMain.ShowCalendar()
        Assert.True(IO.Directory.GetFiles(Tmp.Folder, "*Owls_Sched_Cal_*.html").Any(), String.Join(",", IO.Directory.GetFiles(Tmp.Folder)))
        TC.SelectedTab = Ctl("SitesTab")
        Dim DGS As DataGridView = Ctl("DGSites")
        DGS.CurrentCell = DGS.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("GameSite").Value = "North Park").Cells("GameSite")
        clsGlobals.frmMain.ShowCalendar()
        Assert.Equal("North Park", DialogDriver.Ctl(Cal.fCal, "ddlGamesSite").Text)
        Assert.True(IO.Directory.GetFiles(Tmp.Folder, "*North Park*_Sched_Cal_*.html").Any(), String.Join(",", IO.Directory.GetFiles(Tmp.Folder)))
        Cal.fCal.Hide()
    End Sub

    ''' <summary>The harmless mistakes the assignment code checks.</summary>
    <Fact>
    Public Sub AssignmentChecks_BlockedRefConflictsAndFlagsWithoutRef()
        OpenTestDb()
        ' Cy is blocked from the Hawks; putting him on game 2 (Hawks at home) is flagged, and No keeps the slot open.
        clsGlobals.DBPrefs.bAllowBlocks = True
        clsGlobals.Dbo.GenNonQuerySql("Insert into RS_Blocks (Ref_DID,Chp_ID,UserType,Block_DID,Block_Subject,Block_Type,Block_Order) values (3,1,'R',2,3,1,1)")
        Pick("DGAsss", 3)
        Boxes.Answer = DialogResult.No
        Using drv As New DialogDriver
            drv.Handle("formAssAddEdit", Sub(f)
                                             CType(DialogDriver.Ctl(f, "cmbRef1"), ComboBox).SelectedItem = "Dunn, Cy"
                                             DialogDriver.Ctl(f, "cmdSave").PerformClick()
                                             ' A status flag with no ref is refused.
                                             CType(DialogDriver.Ctl(f, "cmbRef1"), ComboBox).SelectedItem = "None"
                                             CType(DialogDriver.Ctl(f, "chkPRef1"), CheckBox).Enabled = True
                                             CType(DialogDriver.Ctl(f, "chkPRef1"), CheckBox).Checked = True
                                             DialogDriver.Ctl(f, "cmdSave").PerformClick()
                                             DialogDriver.Ctl(f, "cmdClose").PerformClick()
                                         End Sub)
            Click("btnDisplayAsss")
            Assert.Empty(drv.Errors)
        End Using
        Assert.Contains(Boxes.Shown, Function(b) b.StartsWith("Save Assignment with issues?|") AndAlso b.Contains("Blocked"))
        Assert.Contains(Boxes.Shown, Function(b) b.StartsWith("Assignment Not Saved.|") AndAlso b.Contains("must be false when Ref is 'None'"))
        Assert.Equal("2,2,0", Q("Select Game_ID,Pos,Ref_ID from RS_RefGame where Game_ID=2 and Pos=2"))

        ' Set Assignments gives Bob Ann's two slots but refuses the one at the time of his own game 1.
        Boxes.Shown.Clear()
        Boxes.Answer = DialogResult.Yes
        Dim fs As New formSetAssignments
        fs.Show()
        CType(DialogDriver.Ctl(fs, "cmbRef"), ComboBox).SelectedItem = "Day, Bob"
        Using drv As New DialogDriver
            drv.Handle("frmSelMenuS", Sub(m) PickRows(m, "Lee, Ann"))
            DialogDriver.Ctl(fs, "btnSetAssignments").PerformClick()
        End Using
        fs.Close()
        Assert.Contains("1 Assignments Changed|1 Assignments changed to Day, Bob. " & vbCrLf & "(1 had assignment conflicts.)", Boxes.Shown)
        Assert.Equal("1,1,1;1,2,2;2,1,2;2,2,0;3,1,2", RefsOf())

        ' Auto Assign with only Bob picked: he already has game 2, so the open slot cannot be filled.
        Boxes.Shown.Clear()
        Boxes.Answer = DialogResult.No
        fs = New formSetAssignments
        fs.Show()
        CType(DialogDriver.Ctl(fs, "chkAllRefs"), CheckBox).Checked = False
        Using drv As New DialogDriver
            drv.Handle("frmSelMenuS", Sub(m) PickRows(m, "Day"))
            DialogDriver.Ctl(fs, "btnRefsToUse").PerformClick()
        End Using
        DialogDriver.Ctl(fs, "btnAutoAssign").PerformClick()
        fs.Close()
        Assert.Equal({"Auto Assign Cannot be Completed.|All Refs have Conflicts with Assignment AID:22. Continue?"}, Boxes.Shown)
        Assert.Equal("1,1,1;1,2,2;2,1,2;2,2,0;3,1,2", RefsOf())
    End Sub
End Class
