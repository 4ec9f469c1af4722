Option Strict Off
Imports System.Reflection
Imports RSCode
Imports RefSched
Imports Xunit

''' <summary>
''' Answers the program's modal windows from the test's own message loop: each message box is
''' kept in Shown ("caption|text") and answered with the next of Answers (default Yes; an OK box ignores it),
''' the way a click on that button ends it; a dialog of a queued type gets its queued action
''' (which fills it and clicks its buttons as a user would).
''' </summary>
Public Class UiDriver
    Implements IDisposable

    ''' <summary>
    ''' Each entry is the box's caption, a bar, then its text. When the private text field is not
    ''' found, only the caption and bar are kept. Has searches these entries, and the tests append
    ''' them to assert messages.
    ''' </summary>
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>
    ''' Answers are taken in the order the boxes appear, one per box. A test enqueues an answer just
    ''' before the click that raises its box, so earlier boxes have already taken the default Yes.
    ''' </summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>The first exception of a dialog action; the dialog is then closed.</summary>
    Public Failure As Exception
    ''' <summary>
    ''' Every timer started is held here, including those OnDialog has already stopped, so Dispose
    ''' can stop and release all of them.
    ''' </summary>
    Private ReadOnly Tmrs As New List(Of Windows.Forms.Timer)

    ''' <summary>
    ''' The box timer starts as soon as the driver is built. Boxes raised while the test class opens
    ''' its database are then answered and recorded rather than blocking the run.
    ''' </summary>
    Public Sub New()
        Start(AddressOf Boxes)
    End Sub

    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread's message loop. Its handler therefore runs only
    ''' while a modal dialog's loop or DoEvents pumps messages, which is how actions reach a dialog
    ''' while the test is blocked in the click that showed it.
    ''' </summary>
    Private Function Start(h As EventHandler) As Windows.Forms.Timer
        ' Mono does not tick a timer while its own Tick runs, so each dialog gets its own timer.
        Dim t As New Windows.Forms.Timer With {.Interval = 40}
        AddHandler t.Tick, h
        Tmrs.Add(t)
        t.Start()
        Return t
    End Function

    ''' <summary>When a form of type F shows, act runs once on it.</summary>
    Public Sub OnDialog(Of F As Form)(act As Action(Of F))
        ' The variable is declared before Start so the lambda can stop its own timer. It is
        ' assigned before any tick can run, because ticks need the message loop.
        Dim t As Windows.Forms.Timer = Nothing
        t = Start(Sub(s, e)
                      ' Only a visible form of type F is taken, so a hidden instance still listed
                      ' in OpenForms is not acted on.
                      Dim fm = Application.OpenForms.OfType(Of F)().FirstOrDefault(Function(x) x.Visible)
                      If fm Is Nothing Then Exit Sub
                      ' Stopping before act runs keeps act to a single run, even though act itself
                      ' pumps messages through nested modal dialogs that would tick this timer
                      ' again.
                      t.Stop()
                      Try
                          act(fm)
                      Catch ex As Exception
                          ' Only the first failure is kept. Hiding the form ends its modal loop,
                          ' so the click that opened it returns and the test can report Failure
                          ' instead of waiting on an open dialog.
                          Failure = If(Failure, ex)
                          fm.Hide()
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' True when any recorded caption or text contains part as a substring, e.g. "1 Games before"
    ''' matches a longer message text.
    ''' </summary>
    Public Function Has(part As String) As Boolean
        Return Shown.Any(Function(s) s.Contains(part))
    End Function

    ''' <summary>
    ''' Runs on every tick. OpenForms is copied to a list first, because answering a box closes it
    ''' and would change the collection during the loop.
    ''' </summary>
    Private Sub Boxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Message boxes are recognised by their runtime type name. The DialogResult None test
            ' keeps a box that is answered but not yet closed from being recorded or answered a
            ' second time.
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                ' The text is read by reflection from a private instance field of the box form.
                Dim fld = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(f.Text & "|" & If(fld Is Nothing, "", CStr(fld.GetValue(f))))
                ' With No queued, the next box gets No and any later box gets Yes. An empty queue
                ' always gives Yes.
                Dim want As DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Yes)
                ' Setting DialogResult on a modal form ends its ShowDialog, the same as clicking
                ' that button would.
                f.DialogResult = want
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stops every timer so no handler runs after the test's forms and database are gone.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each t In Tmrs
            t.Stop()
            t.Dispose()
        Next
    End Sub
End Class

''' <summary>
''' Chapters and the add/edit/delete jobs (refs, orgs, leagues, teams, sites, games,
''' players, videos), Quick Add, Create Teams/Games/Players and Game Dates, each on a database made
''' by clsDbo.CreateDatabase and opened by clsGlobals.OpenDatabase as the start does. The list
''' window (frmAll2) is shown; its buttons and the add/edit dialogs are clicked as a user would.
''' </summary>
<Collection("RefSched globals")>
Public Class RefSchedItemsTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the test database and preferences file. It is disposed last, after the database is
    ''' closed.
    ''' </summary>
    Private ReadOnly Tmp As New TempFolder
    ''' <summary>
    ''' Built as a field initializer, before the constructor body, so boxes raised by OpenDatabase
    ''' are already answered.
    ''' </summary>
    Private ReadOnly Ui As New UiDriver
    Private ReadOnly Db As String

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a freshly created database in
    ''' its own temp folder.
    ''' </summary>
    Public Sub New()
        Db = Tmp.File("Items.mdb")
        ' The database is created through a separate clsDbo for chapter 1. The shared
        ' clsGlobals.Dbo is then pointed at the same file.
        Dim d As New clsDbo With {.DbName = Db, .Chp_ID = 1}
        Assert.True(d.CreateDatabase(True))
        ' The preferences file is redirected into the temp folder before the keywords are set up.
        clsGlobals.Pref.PreferencesFile = Tmp.File("RefSched_Preferences.txt")
        clsGlobals.Pref.InitKeyWords()
        ' The shared Dbo may still hold an earlier test's database, so it is closed before DbName
        ' changes.
        clsGlobals.Dbo.CloseDB()
        clsGlobals.Dbo.bIsDbSqlServer = False
        clsGlobals.Dbo.DbName = Db
        ' On failure the message lists every box shown while opening.
        Assert.True(clsGlobals.OpenDatabase(False), String.Join(" || ", Ui.Shown))
        ' Button.PerformClick raises Click only on a button that can be selected, so the list
        ' window must be shown and enabled before its buttons are clicked.
        clsGlobals.frmAll2.Enabled = True
        clsGlobals.frmAll2.Show()
        clsGlobals.frmAll2.InitAllItemsTables()
        ' Boxes from setup are dropped, so the tests' Has checks only see boxes raised by their
        ' own clicks.
        Ui.Shown.Clear()
    End Sub

    ''' <summary>
    ''' Every form except the main one is hidden, so no dialog left visible is picked up by a later
    ''' test's OnDialog. DoEvents lets pending work run before the database is closed and its file
    ''' removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot clsGlobals.frmMain Then f.Hide()
        Next
        Application.DoEvents()
        clsGlobals.Dbo.CloseDB()
        Ui.Dispose()
        Tmp.Dispose()
    End Sub

    ' ---- helpers ----
    Private Function Sh() As String
        ' Appended to assert messages so a failure shows every box seen, each after a separator.
        Return " || " & String.Join(" || ", Ui.Shown)
    End Function
    ''' <summary>
    ''' Searches all nested controls by Name and returns the first match. A missing name fails the
    ''' test with that name. The result is typed Control; Option Strict Off lets callers assign it
    ''' straight to a ComboBox or ListBox.
    ''' </summary>
    Private Shared Function C(f As Control, name As String) As Control
        Dim a = f.Controls.Find(name, True)
        Assert.True(a.Length > 0, "no control " & name)
        Return a(0)
    End Function
    Private Shared Sub Click(f As Control, name As String)
        Dim b = C(f, name)
        ' A button on a tab that is not shown cannot be clicked: its tab is brought up first.
        Dim p = b.Parent
        While p IsNot Nothing
            ' Each TabPage ancestor is made the selected page of its own TabControl, so a button
            ' inside nested tabs has every enclosing page brought up.
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = p
            p = p.Parent
        End While
        ' Mono leaves the other forms disabled after a modal form that ends by hiding itself (all
        ' add/edit forms do); Windows enables them again.
        b.FindForm().Enabled = True
        ' The control must be a Button, or the cast throws.
        CType(b, Button).PerformClick()
    End Sub
    ''' <summary>
    ''' Arguments come in name/text pairs: ("txtA","x","txtB","y") sets two controls.
    ''' </summary>
    Private Shared Sub SetT(f As Control, ParamArray nv() As String)
        For i = 0 To nv.Length - 1 Step 2
            C(f, nv(i)).Text = nv(i + 1)
        Next
    End Sub
    ''' <summary>Picks the first entry of a combo box that holds part.</summary>
    Private Shared Sub Pick(f As Control, name As String, part As String)
        ' Option Strict Off allows the narrowing assignment from Control.
        Dim cb As ComboBox = C(f, name)
        ' The match is by substring of each entry's ToString, so the first entry that contains
        ' part wins. When none matches, FindIndex gives -1, the selection is cleared and the
        ' assert below fails.
        cb.SelectedIndex = cb.Items.Cast(Of Object).ToList().FindIndex(Function(x) x.ToString.Contains(part))
        Assert.True(cb.SelectedIndex >= 0, part & " not in " & name)
    End Sub
    ''' <summary>Makes the row whose first cell (the item's ID) is ID current in a list grid.</summary>
    Private Shared Sub SelectRow(dgName As String, ID As Integer)
        Dim dg = CType(C(clsGlobals.frmAll2, dgName), DataGridView)
        For Each rw As DataGridViewRow In dg.Rows
            If CInt(rw.Cells(0).Value) = ID Then dg.CurrentCell = rw.Cells(1) : Exit Sub
        Next
        Assert.True(False, "row " & ID & " not in " & dgName)
    End Sub
    ''' <summary>
    ''' Returns the first cell of the first row, so the query must yield one numeric value, as
    ''' count(*) does.
    ''' </summary>
    Private Shared Function Count(sql As String) As Integer
        Return CInt(clsGlobals.Dbo.GetTab(sql, "n").Rows(0)(0))
    End Function
    ''' <summary>
    ''' FindItemWithText fills it when the text is found. Otherwise the assert fails with the text
    ''' before any cast to T.
    ''' </summary>
    Private Shared Function Find(Of T As clsItem)(X As clsItems, text As String) As T
        Dim it As clsItem = Nothing
        Assert.True(X.FindItemWithText(text, it), "not found: " & text)
        Return CType(it, T)
    End Function

    ''' <summary>
    ''' The property of that name is looked up on formMain, public or not, and its menu item is
    ''' clicked. The call returns only after the handler ends, including any modal dialog it showed
    ''' that an OnDialog action closes.
    ''' </summary>
    Private Shared Sub Menu(name As String)
        Dim m = GetType(formMain).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        CType(m.GetValue(clsGlobals.frmMain), ToolStripMenuItem).PerformClick()
    End Sub
    ''' <summary>Ticks the rows of the ET selection dialog whose text has one of parts, then OK.</summary>
    Private Shared Sub PickRows(f As Form, ParamArray parts() As String)
        Dim lb As ListBox = C(f, "lbAvl")
        For i = 0 To lb.Items.Count - 1
            If parts.Any(Function(p) lb.Items(i).ToString.Contains(p)) Then lb.SetSelected(i, True)
        Next
        Click(f, "cmdSel")
        Click(f, "btnOK")
    End Sub
    ''' <summary>
    ''' Rows are written by plain SQL. The shown collections are then reloaded from the database so
    ''' they hold the seeded rows.
    ''' </summary>
    Private Sub Seed(ParamArray sql() As String)
        For Each q In sql
            clsGlobals.Dbo.GenNonQuerySql(q)
        Next
        ' The same nine collections are reloaded every time, whichever tables the statements
        ' touched.
        For Each X As clsItems In {clsGlobals.XRefs, clsGlobals.XSchClubs, clsGlobals.XLeagues, clsGlobals.XTeams, clsGlobals.XSites, clsGlobals.XGames, clsGlobals.XAsss, clsGlobals.XPlayers, clsGlobals.XVideos}
            X.GetItemsFromDB()
        Next
        ' These calls come after the reload, so they work on the collections as just loaded from
        ' the seeded rows.
        clsGlobals.Dbo.SetMaxDIDs()
        clsGlobals.SetNSchClubsLeaguesUsed()
        clsGlobals.frmAll2.InitAllTables()
    End Sub
    ''' <summary>
    ''' Orgs holds two statements joined by a bar, which SeedAll splits. Chp_ID 1 matches the
    ''' chapter the database was created for.
    ''' </summary>
    Private Const Orgs As String = "Insert into RS_SchClubs (Chp_ID,DID,SchClubName) values (1,1,'Central')|Insert into RS_SchClubs (Chp_ID,DID,SchClubName) values (1,2,'North')"
    ''' <summary>
    ''' One league, Boys Var, with fees of 30 and 20.
    ''' </summary>
    Private Const Lgs As String = "Insert into RS_Leagues (Chp_ID,DID,League,Ref1Fee,Ref2Fee) values (1,1,'Boys Var',30,20)"
    ''' <summary>
    ''' Eagles (org 1, DID 1) and Hawks (org 2, DID 2). Both have TeamType Boys Var, the league's
    ''' name.
    ''' </summary>
    Private Const Tms As String = "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,1,1,'Boys Var','Eagles')|Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,2,2,'Boys Var','Hawks')"
    Private Sub SeedAll(ParamArray parts() As String)
        ' Every argument is joined with a bar and split again, so multi-statement constants and
        ' single statements can be mixed. No statement may contain a bar itself.
        Seed(String.Join("|", parts).Split("|"c))
    End Sub
    Private Sub AddGame(home As Integer, vis As Integer, dte As Date)
        ' The game is written through clsGame's own AddtoDB with site 0, not by SQL. Callers
        ' reload XGames afterwards.
        Dim G As New clsGame With {.Home_ID = home, .Visitor_ID = vis, .GameDate = dte, .NumberRefs = 2, .Site_ID = 0, .HRFee = 30, .RefFee = 20, .GameType = "League", .Status = "Scheduled"}
        Assert.True(G.AddtoDB(False, True))
    End Sub

    <Fact>
    Public Sub Chapters_SwitchAddRenameDeleteClear_Stats()
        ' Chapter 1 gets two orgs, to show up later in its statistics.
        SeedAll(Orgs)
        Ui.OnDialog(Of formChapters)(
            Sub(f)
                SetT(f, "txtChapterCode", "South")
                ' Adding South makes it the current chapter, as the next assert checks.
                Click(f, "btnAdd")
                Assert.Equal("South", clsGlobals.Chapter_Code)
                SetT(f, "txtChapterCode", "West")
                Click(f, "btnAdd")
                SetT(f, "txtChapterCode", "East")
                Click(f, "btnSave")
                Assert.Equal("East", clsGlobals.Chapter_Code)
                Assert.True(clsGlobals.XSchClubs.oItems.Count = 1, clsGlobals.Chp_ID & clsGlobals.Chapter_Code & Sh())
                ' Setting the combo's text switches chapters. Chapter 1's two orgs give
                ' oItems.Count 3, and 3 - 1 = 2.
                C(f, "ddlChapters").Text = "1"
                Assert.Equal(1, clsGlobals.Chp_ID)
                Assert.Equal(2, clsGlobals.XSchClubs.oItems.Count - 1)
                ' The status box is shown now, while chapter 1 still has both clubs. It is checked
                ' after the menu returns.
                Click(f, "btnStatus")
                Click(f, "btnClear")
                ' The count covers the whole table, so 0 means Clear removed both org rows.
                Assert.Equal(0, Count("Select count(*) from RS_SchClubs"))
                Assert.False(Ui.Has("Sql Error"), Sh())
                ' South is picked and deleted. Leaving 1 and East, DB Stats later reports 2
                ' chapters.
                C(f, "ddlChapters").Text = "South"
                Click(f, "btnDelete")
                Click(f, "btnOk")
            End Sub)
        Menu("tsmiChapters")
        ' Failure is checked first so an exception inside the action shows with its stack trace
        ' and the boxes.
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(Ui.Has("Number of Chapters: 3"), String.Join(" || ", Ui.Shown))
        ' Either layout of the club count is accepted: tabs before the 2, or the 2 ending its line
        ' before the leagues line.
        Assert.True(Ui.Has("Number of Clubs: " & vbTab & vbTab & "2") OrElse Ui.Shown.Any(Function(x) x.Contains("2" & vbNewLine & "Number of Leagues")), String.Join(" || ", Ui.Shown))
        Assert.Equal("1,East", String.Join(",", clsGlobals.Dbo.GetTab("Select Chapter_Code from RS_Chapters order by Chapter_Code", "c").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        Menu("tsmiDBStats")
        ' The last box shown is the one from DB Stats.
        Assert.True(Ui.Shown.Last.Contains("Number of Chapters: 2"), Ui.Shown.Last)
    End Sub

    <Fact>
    Public Sub GameDates_ShiftAndDeletePast()
        SeedAll(Orgs, Lgs, Tms)
        ' One game 3 days ahead at 18:00 and one 3 months back.
        AddGame(1, 2, Today.AddDays(3).AddHours(18))
        AddGame(2, 1, Today.AddMonths(-3))
        ' The games are reloaded so the dialog works on both.
        clsGlobals.XGames.GetItemsFromDB()
        Ui.OnDialog(Of formChgGameTime)(
            Sub(f)
                C(f, "ddlUnits").Text = "Days"
                C(f, "ddlNumber").Text = "2"
                Click(f, "btnChgGameDates")
                C(f, "ddlMonths").Text = "2"
                ' The old game is still more than 2 months back after the shift (3 months less 2
                ' days), so it is deleted, giving one row and the "1 Games before" box.
                Click(f, "btnDeletePastGames")
                Click(f, "btnOK")
            End Sub)
        Menu("tsmiGameDates")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Dim t = clsGlobals.Dbo.GetTab("Select GameDate from RS_Games", "g")
        Assert.True(1 = t.Rows.Count, Sh())
        Assert.Equal(Today.AddDays(5).AddHours(18), CDate(t.Rows(0)(0)))
        Assert.True(Ui.Has("1 Games before"), String.Join(" || ", Ui.Shown))
    End Sub

    <Fact>
    Public Sub CreateTeams_PerOrgAndLeague()
        SeedAll(Orgs, Lgs, "Insert into RS_Leagues (Chp_ID,DID,League,Ref1Fee,Ref2Fee) values (1,2,'Girls Var',30,20)")
        Ui.OnDialog(Of formCreateTeams)(
            Sub(f)
                ' With no league checked yet, this click only raises the "No Leagues have been
                ' selected yet." box.
                Click(f, "btnCreate1")
                Dim clb As CheckedListBox = C(f, "clbAvl")
                ' The first two entries of the checked list are ticked before creating.
                clb.SetItemChecked(0, True)
                clb.SetItemChecked(1, True)
                SetT(f, "txtNickName1", "Tigers")
                ' The first click makes Tigers for each pairing, and the second makes Tigers 1.
                ' Four rows each means four pairings, and 2 orgs × 2 checked entries gives four.
                Click(f, "btnCreate1")
                Click(f, "btnCreate1")
                ' Method 2: two teams for one org and league, numbered from 1.
                CType(C(f, "cmbSCL"), ComboBox).SelectedIndex = 1
                CType(C(f, "cmbLeague"), ComboBox).SelectedIndex = 1
                SetT(f, "txtNickName", "Colts")
                ' Two Colts teams for the second org and league, named Colts 1 and Colts 2.
                CType(C(f, "nudTeams"), NumericUpDown).Value = 2
                Click(f, "btnCreate2")
                Click(f, "btnOk")
            End Sub)
        Click(clsGlobals.frmAll2, "btnCreateTeams")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(Ui.Has("No Leagues have been selected yet."), Sh())
        ' The second run finds each name taken and numbers the new teams.
        Assert.Equal(4, Count("Select count(*) from RS_Teams where NickName='Tigers'"))
        Assert.Equal(4, Count("Select count(*) from RS_Teams where NickName='Tigers 1'"))
        Assert.Equal("Colts 1|Colts 2", String.Join("|", clsGlobals.Dbo.GetTab("Select NickName from RS_Teams where NickName Like 'Colts%' order by NickName", "T").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        ' 4 Tigers + 4 Tigers 1 + 2 Colts = 10 teams, plus the collection's extra entry gives 11.
        Assert.Equal(11, clsGlobals.XTeams.oItems.Count)
    End Sub

    <Fact>
    Public Sub CreatePlayers_ForSelectedTeams()
        SeedAll(Orgs, Lgs, Tms)
        ' The player preference is turned on before the dialog opens.
        clsGlobals.DBPrefs.bShowPlayerList = True
        Ui.OnDialog(Of formCreatePlayers)(
            Sub(f)
                ' With no teams picked yet, this click raises the "No Teams have been created to
                ' select yet." box.
                Click(f, "btnCreatePlayers")
                ' Queued inside the action so it is waiting before btnSelectPlayers opens the
                ' selection dialog. Its own timer lets it run inside this dialog's loop.
                Ui.OnDialog(Of MDA.frmSelMenuS)(Sub(m) PickRows(m, "Eagles", "Hawks"))
                Click(f, "btnSelectPlayers")
                CType(C(f, "nudPlayers3"), NumericUpDown).Value = 3
                Click(f, "btnCreatePlayers")
                ' Two create clicks with Eagles and Hawks picked and the count set to 3 leave 12
                ' rows (2 × 3 × 2). Exactly two of them have Firstname Player6.
                Click(f, "btnCreatePlayers")
                Click(f, "btnOk")
            End Sub)
        Menu("tsmiCreatePlayers")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(Ui.Has("No Teams have been created to select yet."))
        Assert.Equal(12, Count("Select count(*) from RS_Players"))
        Assert.Equal(2, Count("Select count(*) from RS_Players where Firstname='Player6'"))
    End Sub

    <Fact>
    Public Sub CreateGames_RoundRobinAndSingleElim()
        SeedAll(Orgs, Lgs, Tms, "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,3,1,'Boys Var','Owls')",
                "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,4,2,'Boys Var','Bears')")
        ' The first games start a week ahead at 18:00.
        Dim start As Date = Today.AddDays(7).AddHours(18)
        Ui.OnDialog(Of formCreateGames)(
            Sub(f)
                Ui.OnDialog(Of MDA.frmSelMenuS)(Sub(m) PickRows(m, "Eagles", "Hawks", "Owls", "Bears"))
                Click(f, "btnSelectTeams")
                CType(C(f, "dteGameDate"), DateTimePicker).Value = start
                CType(C(f, "rbRoundRobin"), RadioButton).Checked = True
                ' Round robin over four teams gives 4·3/2 = 6 games.
                Click(f, "btnCreateGames")
                Dim rr = Count("Select count(*) from RS_Games")
                Assert.Equal(6, rr)
                ' Single elimination at the same start: every game clashes with the round robin.
                CType(C(f, "rbSingleElim"), RadioButton).Checked = True
                ' Single elimination over four teams would make 3 games. All 3 clash with the
                ' round robin, so the count stays 6 and the conflict box reports 3.
                Click(f, "btnCreateGames")
                Assert.Equal(6, Count("Select count(*) from RS_Games"))
                CType(C(f, "dteGameDate"), DateTimePicker).Value = start.AddDays(60)
                ' Moved 60 days on, the 3 games no longer clash: 6 + 3 = 9 rows, and oItems holds
                ' 10 with its extra entry.
                Click(f, "btnCreateGames")
                Click(f, "btnDone")
            End Sub)
        Click(clsGlobals.frmAll2, "btnCreateGames")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(Ui.Has("3 Games not created because Teams have Schedule conflicts."), Sh())
        Assert.Equal(9, Count("Select count(*) from RS_Games"))
        Assert.Equal(9, clsGlobals.XGames.oItems.Count - 1)
        Assert.Equal(0, Count("Select count(*) from RS_Games where Home_ID=Visitor_ID"))
        ' No game was created before the chosen start.
        Assert.True(Count("Select count(*) from RS_Games where GameDate<" & clsGlobals.Dbo.SqlDate(start)) = 0)
        ' Five teams on two chosen sites: the ten games go two a row, each on one of the sites.
        SeedAll("Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,5,1,'Boys Var','Lions')",
                "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite) values (1,1,1,'Field A')", "Insert into RS_Sites (Chp_ID,DID,SchClub_ID,GameSite) values (1,2,2,'Field B')")
        Ui.OnDialog(Of formCreateGames)(
            Sub(f)
                Ui.OnDialog(Of MDA.frmSelMenuS)(Sub(m) PickRows(m, "Eagles", "Hawks", "Owls", "Bears", "Lions"))
                Click(f, "btnSelectTeams")
                ' The generic-fields option is set before the sites are chosen. "Field" matches
                ' both new sites.
                CType(C(f, "rbGSGenFields"), RadioButton).Checked = True
                Ui.OnDialog(Of MDA.frmSelMenuS)(Sub(m) PickRows(m, "Field"))
                Click(f, "btnSelectGenGameSites")
                CType(C(f, "dteGameDate"), DateTimePicker).Value = start.AddDays(120)
                CType(C(f, "rbRoundRobin"), RadioButton).Checked = True
                ' Five teams in round robin give 5·4/2 = 10 games. Only these ten have a site, so
                ' the count is exactly 10; the earlier nine have site 0.
                Click(f, "btnCreateGames")
                Click(f, "btnDone")
            End Sub)
        Click(clsGlobals.frmAll2, "btnCreateGames")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(10 = Count("Select count(*) from RS_Games where Site_ID>0"), Sh())
    End Sub


    <Fact>
    Public Sub Refs_AddEditAvailabilityBlocksPhoto_DeleteAll()
        SeedAll(Orgs, Lgs, Tms)
        ' Blocks are allowed, so the edit form's Blocks button is usable.
        clsGlobals.DBPrefs.bAllowBlocks = True
        Ui.OnDialog(Of formRefAddEdit)(
            Sub(f)
                SetT(f, "txtFirstname", "Ann", "txtLastname", "Lee", "txtEmail", "ann@example.org")
                ' The add form stays open across saves, so three saves add three refs before
                ' Close.
                Click(f, "cmdSave")
                SetT(f, "txtFirstname", "Bob", "txtLastname", "Ray")
                Click(f, "cmdSave")
                SetT(f, "txtFirstname", "Cy", "txtLastname", "Dunn")
                Click(f, "cmdSave")
                Click(f, "cmdClose")
            End Sub)
        Click(clsGlobals.frmAll2, "btnAddRefs")
        Assert.Equal(3, Count("Select count(*) from RS_Refs"))
        Dim ann = Find(Of clsRef)(clsGlobals.XRefs, "Lee, Ann")
        Dim d0 As Date = Today.AddDays(20)
        Dim png = Tmp.File("ann.png")
        ' A 40×60 PNG is written to the temp folder for the upload below.
        Using bm As New Bitmap(40, 60)
            bm.Save(png, Imaging.ImageFormat.Png)
        End Using
        Ui.OnDialog(Of formRefAddEdit)(
            Sub(f)
                Dim cal As MonthCalendar = C(f, "calUA")
                ' A three-day range, d0 to d0 + 2, is marked unavailable as one row.
                cal.SelectionRange = New SelectionRange(d0, d0.AddDays(2))
                Click(f, "btnUnAvailable")
                cal.SelectionRange = New SelectionRange(d0.AddDays(5), d0.AddDays(5))
                CType(C(f, "dtUAStartTime"), DateTimePicker).Value = d0.AddDays(5).AddHours(13)
                CType(C(f, "dtUAEndTime"), DateTimePicker).Value = d0.AddDays(5).AddHours(17)
                Click(f, "btnPartialDay")
                ' Only the time matters here: 16:00 is stored as "04:00 PM".
                CType(C(f, "dtTimeAvailable"), DateTimePicker).Value = Today.AddHours(16)
                SetT(f, "txtCity", "Aton")
                ' The picture file as the Browse dialog hands it on.
                f.UploadPicture(Tmp.Folder & IO.Path.DirectorySeparatorChar, "ann.png", ann.ID)
                Ui.OnDialog(Of formBlocks)(
                    Sub(b)
                        CType(C(b, "ddlBlockSubject"), ComboBox).SelectedIndex = 2
                        CType(C(b, "ddlBlockType"), ComboBox).SelectedIndex = 0
                        Ui.OnDialog(Of MDA.frmSelMenuS)(Sub(m) PickRows(m, "Hawks"))
                        Click(b, "btnBlocks")
                        Click(b, "cmdClose")
                    End Sub)
                Click(f, "btnBlocks")
                Click(f, "cmdSave")
                Click(f, "cmdClose")
            End Sub)
        ' The action queued above runs when btnDisplayRefs opens Ann's edit form.
        SelectRow("DGRefs", ann.ID)
        Click(clsGlobals.frmAll2, "btnDisplayRefs")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(2 = Count("Select count(*) from RS_UnAvailableDays where Ref_ID=" & ann.ID), Sh())
        Assert.Equal(1, Count("Select count(*) from RS_UnAvailableDays where PartialDay=1 and Ref_ID=" & ann.ID))
        Dim row = clsGlobals.Dbo.GetTab("Select City,TimeAvailable,Image_Size from RS_Refs where Ref_ID=" & ann.ID, "r").Rows(0)
        Assert.Equal("Aton", row(0))
        Assert.Equal("04:00 PM", row(1))
        Assert.True(CInt(row(2)) > 0)
        Assert.Equal(1, Count("Select count(*) from RS_Blocks where UserType='R' and Block_Subject=3 and Block_Type=1 and Block_DID=2 and Ref_DID=" & ann.DID))
        ' A game on the range's middle day is refused, one on the day after it is not.
        Dim Msg As String = ""
        ' Ann is reloaded from the database so the check below sees the stored unavailable days.
        ann.GetFromDB(ann.ID)
        ' d0 + 1 lies inside the range d0..d0 + 2 and is refused; d0 + 3 lies just after it and is
        ' allowed.
        Assert.False(ann.CheckIfRefAvailable(New clsGame, d0.AddDays(1).AddHours(18), Msg))
        Assert.True(ann.CheckIfRefAvailable(New clsGame, d0.AddDays(3).AddHours(18), Msg), Msg)
        ' Saving the personal info keeps a distinct alternate email.
        ann.AltEmail = "ann@home.example.org"
        Assert.True(ann.SavePersonalInfotoDB())
        Assert.Equal("ann@home.example.org", clsGlobals.Dbo.GetTab("Select AltEmail from RS_Refs where Ref_ID=" & ann.ID, "r").Rows(0)(0))
        ' Delete one, then all.
        SelectRow("DGRefs", Find(Of clsRef)(clsGlobals.XRefs, "Ray, Bob").ID)
        Click(clsGlobals.frmAll2, "btnDeleteRefs")
        Assert.Equal(2, Count("Select count(*) from RS_Refs"))
        ' Delete-all also empties the unavailable-day and block rows, as the next asserts show.
        Click(clsGlobals.frmAll2, "btnDeleteRefsAll")
        Assert.Equal(0, Count("Select count(*) from RS_Refs"))
        Assert.Equal(0, Count("Select count(*) from RS_UnAvailableDays"))
        Assert.Equal(0, Count("Select count(*) from RS_Blocks"))
        Assert.True(Ui.Has("All Refs Deleted."), Sh())
    End Sub


    ''' <summary>
    ''' One list-window tab's add (two items through the add/edit form), edit of the first, delete
    ''' of the second and delete-all, as a user clicks them.
    ''' </summary>
    Private Sub ItemJob(Of F As Form)(tab As String, grid As String, table As String, X As clsItems,
                                      fill1 As Action(Of F), fill2 As Action(Of F), edit As Action(Of F), name1 As String, name2 As String, editCheck As String)
        ' The add form stays open for both saves, so two items are added through one form before
        ' Close.
        Ui.OnDialog(Of F)(Sub(fm)
                              fill1(fm) : Click(fm, "cmdSave")
                              fill2(fm) : Click(fm, "cmdSave")
                              Click(fm, "cmdClose")
                          End Sub)
        ' Button names are built from tab: btnAdd, btnDisplay and btnDelete each followed by it.
        Click(clsGlobals.frmAll2, "btnAdd" & tab)
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        ' The row count after the add is the base, so the single delete is checked as one fewer.
        Dim n0 = Count("Select count(*) from " & table)
        ' Both texts must be found; the returned item is not needed here.
        Assert.True(X.FindItemWithText(name1, Nothing) AndAlso X.FindItemWithText(name2, Nothing), Sh())
        Dim it1 As clsItem = Find(Of clsItem)(X, name1)
        Ui.OnDialog(Of F)(Sub(fm)
                              edit(fm) : Click(fm, "cmdSave")
                              Click(fm, "cmdClose")
                          End Sub)
        SelectRow(grid, it1.ID)
        ' Display opens the add/edit form on the selected row, where the queued edit runs.
        Click(clsGlobals.frmAll2, "btnDisplay" & tab)
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        ' editCheck is a where clause that only the edited row satisfies.
        Assert.True(1 = Count("Select count(*) from " & table & " where " & editCheck), Sh())
        SelectRow(grid, Find(Of clsItem)(X, name2).ID)
        Click(clsGlobals.frmAll2, "btnDelete" & tab)
        Assert.True(n0 - 1 = Count("Select count(*) from " & table), Sh())
        Assert.False(X.FindItemWithText(name2, Nothing))
        ' For the org tab the delete-all button takes the plural SchClubs; every other tab reuses
        ' its suffix.
        Click(clsGlobals.frmAll2, "btnDelete" & If(tab = "SchClub", "SchClubs", tab) & "All")
        Assert.True(0 = Count("Select count(*) from " & table), Sh())
        ' After delete-all the collection still holds its one extra entry.
        Assert.Equal(1, X.oItems.Count)
    End Sub

    <Fact>
    Public Sub SchClubs_AddEditDeleteAll()
        ItemJob(Of formSchClubAddEdit)("SchClub", "DGSchClubs", "RS_SchClubs", clsGlobals.XSchClubs,
            Sub(f) SetT(f, "txtName", "Central", "txtCity", "Aton", "txtADFirstName", "Al", "txtADLastName", "Ames"),
            Sub(f) SetT(f, "txtName", "North", "txtADFirstName", "Bo", "txtADLastName", "Bell"),
            Sub(f) SetT(f, "txtPhone", "555-0100"), "Central", "North", "Phone='555-0100'")
    End Sub

    <Fact>
    Public Sub Leagues_AddEditDeleteAll()
        ' Leagues are named by typing into the combo's text.
        ItemJob(Of formLeagueAddEdit)("Leagues", "DGLeagues", "RS_Leagues", clsGlobals.XLeagues,
            Sub(f) SetT(f, "cmbLeague", "Boys Var", "txtR1Fee", "30", "txtR2Fee", "20"),
            Sub(f) SetT(f, "cmbLeague", "Girls JV", "txtR1Fee", "25", "txtR2Fee", "15"),
            Sub(f) SetT(f, "txtR1Fee", "35"), "Boys Var", "Girls JV", "Ref1Fee=35")
        ' Fees of 1000 or more are saved as they are.
        Ui.OnDialog(Of formLeagueAddEdit)(Sub(fm)
                                              ' Fees of 1500 and 1000 are checked exactly as
                                              ' typed.
                                              SetT(fm, "cmbLeague", "Adult", "txtR1Fee", "1500", "txtR2Fee", "1000")
                                              Click(fm, "cmdSave")
                                              Click(fm, "cmdClose")
                                          End Sub)
        Click(clsGlobals.frmAll2, "btnAddLeagues")
        Assert.True(1 = Count("Select count(*) from RS_Leagues where Ref1Fee=1500 and Ref2Fee=1000"), Sh())
    End Sub

    <Fact>
    Public Sub Teams_AddEditDeleteAll()
        ' Teams need orgs and a league to pick from.
        SeedAll(Orgs, Lgs)
        ItemJob(Of formTeamAddEdit)("Teams", "DGTeams", "RS_Teams", clsGlobals.XTeams,
            Sub(f) SetT(f, "cmbSchClub", "Central", "cmbLeague", "Boys Var", "txtNickName", "Eagles"),
            Sub(f) SetT(f, "cmbSchClub", "North", "cmbLeague", "Boys Var", "txtNickName", "Hawks"),
            Sub(f) SetT(f, "txtFirstname", "Coach", "txtLastname", "Kay"), "Central;Boys Var;Eagles", "North;Boys Var;Hawks", "CoachLastname='Kay'")
    End Sub

    <Fact>
    Public Sub Sites_AddEditDeleteAll()
        SeedAll(Orgs)
        ItemJob(Of formSiteAddEdit)("Sites", "DGSites", "RS_Sites", clsGlobals.XSites,
            Sub(f) SetT(f, "cmbSchClub", "Central", "txtSiteName", "Central Field", "txtSiteAddress", "1 Main St"),
            Sub(f) SetT(f, "cmbSchClub", "North", "txtSiteName", "North Park", "txtSiteAddress", "2 Oak St"),
            Sub(f) SetT(f, "txtSiteAddress", "9 Elm St"), "Central Central Field", "North North Park", "GameSiteAddress='9 Elm St'")
    End Sub

    <Fact>
    Public Sub Videos_AddEditDeleteAll()
        ItemJob(Of formVideoAddEdit)("Videos", "DGVideos", "RS_Videos", clsGlobals.XVideos,
            Sub(f) SetT(f, "txtTitle", "Offside", "txtUrl", "https://example.org/v1"),
            Sub(f) SetT(f, "txtTitle", "Fouls", "txtUrl", "https://example.org/v2"),
            Sub(f) SetT(f, "txtDescription", "Positioning"), "Offside", "Fouls", "Description='Positioning'")
    End Sub

    <Fact>
    Public Sub Players_AddEditDeleteAll()
        SeedAll(Orgs, Lgs, Tms)
        ' The player preference is turned on before the list window's tables are set up again.
        clsGlobals.DBPrefs.bShowPlayerList = True
        clsGlobals.frmAll2.InitTables()
        ItemJob(Of formPlayerAddEdit)("Players", "DGPlayers", "RS_Players", clsGlobals.XPlayers,
            Sub(f)
                SetT(f, "txtFirstname", "Pat", "txtLastname", "Kim")
                ' The team is picked by substring, so the first entry containing Eagles is chosen.
                Pick(f, "cmbTeam", "Eagles")
            End Sub,
            Sub(f)
                SetT(f, "txtFirstname", "Lou", "txtLastname", "Ng")
                Pick(f, "cmbTeam", "Hawks")
            End Sub,
            Sub(f) SetT(f, "txtPlyrPosition", "Keeper"), "Kim, Pat", "Ng, Lou", "PlyrPosition='Keeper'")
        ' A player whose ID is no team's ID is deleted too.
        Ui.OnDialog(Of formPlayerAddEdit)(Sub(fm)
                                              SetT(fm, "txtFirstname", "Al", "txtLastname", "Ray")
                                              Pick(fm, "cmbTeam", "Eagles")
                                              Click(fm, "cmdSave")
                                              Click(fm, "cmdClose")
                                          End Sub)
        Click(clsGlobals.frmAll2, "btnAddPlayers")
        SelectRow("DGPlayers", Find(Of clsItem)(clsGlobals.XPlayers, "Ray, Al").ID)
        Click(clsGlobals.frmAll2, "btnDeletePlayers")
        ' After delete-all in ItemJob, Ray, Al is the only player, so one delete leaves none. Its
        ' confirmation box takes the default Yes.
        Assert.True(0 = Count("Select count(*) from RS_Players") AndAlso Ui.Has("Delete Player: Ray, Al?"), Sh())
    End Sub


    <Fact>
    Public Sub Games_AddEditDeleteAll()
        ' A third team, Owls, and one active ref, Ann Lee with DID 1, are seeded.
        SeedAll(Orgs, Lgs, Tms, "Insert into RS_Teams (Chp_ID,DID,SchClub_ID,TeamType,NickName) values (1,3,1,'Boys Var','Owls')",
                "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Class) values (1,1,'Ann','Lee','Y','1')")
        Dim d1 As Date = Today.AddDays(4), d2 As Date = Today.AddDays(9)
        ' Picks both teams, sets the game's date, sets the time to 18:00 that day, then saves on
        ' the open form.
        Dim fill = Sub(f As formGameAddEdit, h As String, v As String, d As Date)
                       Pick(f, "cmbHomeTeam", h)
                       Pick(f, "cmbVisitingTeam", v)
                       CType(C(f, "dtpGameDate"), DateTimePicker).Value = d
                       CType(C(f, "dtpGameTime"), DateTimePicker).Value = d.AddHours(18)
                       Click(f, "cmdSave")
                   End Sub
        Ui.OnDialog(Of formGameAddEdit)(Sub(f)
                                            fill(f, "Eagles", "Hawks", d1)
                                            fill(f, "Hawks", "Owls", d2)
                                            Click(f, "cmdClose")
                                        End Sub)
        Click(clsGlobals.frmAll2, "btnAddGames")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(2 = Count("Select count(*) from RS_Games"), Sh())
        ' g1 is the loaded game whose date is d1.
        Dim g1 = clsGlobals.XGames.oItems.Values.Cast(Of clsGame).First(Function(g) g.GameDate.Date = d1)
        Ui.OnDialog(Of formGameAddEdit)(Sub(f)
                                            Pick(f, "cmbRef1", "Lee, Ann")
                                            SetT(f, "txtComments", "Final")
                                            Click(f, "cmdSave")
                                            Click(f, "cmdClose")
                                        End Sub)
        SelectRow("DGGames", g1.ID)
        Click(clsGlobals.frmAll2, "btnDisplayGames")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(1 = Count("Select count(*) from RS_Games where Comments='Final' and Game_ID=" & g1.ID), Sh())
        Assert.Equal(1, Count("Select count(*) from RS_RefGame where Ref_ID=1 and Pos=1 and Game_ID=" & g1.ID))
        SelectRow("DGGames", g1.ID)
        ' Deleting g1 also removes its RefGame row.
        Click(clsGlobals.frmAll2, "btnDeleteGames")
        Assert.True(1 = Count("Select count(*) from RS_Games"), Sh())
        Assert.Equal(0, Count("Select count(*) from RS_RefGame where Game_ID=" & g1.ID))
        Click(clsGlobals.frmAll2, "btnDeleteGamesAll")
        Assert.Equal(0, Count("Select count(*) from RS_Games"))
        ' Delete-all leaves only the extra entry in XGames.
        Assert.Equal(1, clsGlobals.XGames.oItems.Count)
    End Sub


    <Fact>
    Public Sub QuickAdd_AllPages()
        Dim d As Date = Today.AddDays(6)
        ' Brings a named page up before its fields are filled.
        Dim tab = Sub(f As Form, n As String)
                      Dim tp As TabPage = C(f, n)
                      CType(tp.Parent, TabControl).SelectedTab = tp
                  End Sub
        Ui.OnDialog(Of formQuickAdd)(
            Sub(f)
                ' Refs: the Clear button empties the page; the second save finds both refs there.
                SetT(f, "txtFirstName1", "Zed", "txtLastName1", "Zorn")
                ' Clear asks to confirm, and the default Yes empties the page.
                Click(f, "btnRefsClear")
                Assert.Equal("", C(f, "txtFirstName1").Text)
                SetT(f, "txtFirstName1", "Ann", "txtLastName1", "Lee", "txtEmail1", "ann@example.org", "txtFirstName2", "Bob", "txtLastName2", "Ray")
                Click(f, "btnRefsSave")
                ' The first save adds both refs. The second finds Lee, Ann already stored, so the
                ' table keeps 2 rows.
                Click(f, "btnRefsSave")
                tab(f, "SchClubTab")
                SetT(f, "txtOrgName1", "Central", "txtOrgName2", "North")
                Click(f, "btnOrgsAdd")
                tab(f, "LeaguesTab")
                SetT(f, "cmbLeague1", "Boys Var")
                Click(f, "btnLeaguesAdd")
                tab(f, "TeamsTab")
                Pick(f, "cmbSchClub", "All")
                SetT(f, "cmbTeamType1", "Boys Var", "txtNN1", "Eagles")
                Click(f, "btnTeamSave")
                tab(f, "SitesTab")
                Pick(f, "cmbSitesSchClub", "Central")
                SetT(f, "txtSiteName1", "Central Field")
                ' The site is tied to Central, so its SchClub_ID is above 0.
                Click(f, "btnSitesAdd")
                tab(f, "GamesTab")
                Pick(f, "cmbHomeTeam1", "Central")
                Pick(f, "cmbVisitor1", "North")
                CType(C(f, "dtpGameDate1"), DateTimePicker).Value = d
                Pick(f, "cmbHomeTeam2", "North")
                ' Game 2 uses North for both sides. It is refused, leaving one game with two
                ' different teams.
                Pick(f, "cmbVisitor2", "North")
                CType(C(f, "dtpGameDate2"), DateTimePicker).Value = d.AddDays(1)
                Click(f, "btnGamesAdd")
                Click(f, "btnGamesClose")
            End Sub)
        Menu("tsmiQuickAdd")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(Ui.Has("Clear all displayed Refs?") And Ui.Has("2 Refs added") And Ui.Has("Lee, Ann is already in the database."), Sh())
        Assert.Equal(2, Count("Select count(*) from RS_Refs"))
        Assert.Equal(2, Count("Select count(*) from RS_SchClubs"))
        Assert.Equal(1, Count("Select count(*) from RS_Leagues"))
        Assert.Equal(2, Count("Select count(*) from RS_Teams where NickName='Eagles'"))
        Assert.Equal(1, Count("Select count(*) from RS_Sites where GameSite='Central Field' and SchClub_ID>0"))
        ' The game whose teams are the same is refused.
        Assert.True(Ui.Has("In Game 2 HomeTeam and Visitors are the same."), Sh())
        Assert.Equal(1, Count("Select count(*) from RS_Games where Home_ID<>Visitor_ID and Home_ID>0"))
        ' Two teams plus the extra entry make 3.
        Assert.Equal(3, clsGlobals.XTeams.oItems.Count)
    End Sub


    ''' <summary>The harmless mistakes the add/edit code checks: each is refused (or warned about) and nothing wrong is written.</summary>
    <Fact>
    Public Sub Mistakes_AreCheckedAndNotSaved()
        ' Ann Lee has DID 1, and her block row (subject 3, type 1) targets DID 2, Hawks. This is
        ' the same row the refs test creates through the UI.
        SeedAll(Orgs, Lgs, Tms, "Insert into RS_Refs (Chp_ID,DID,Firstname,Lastname,ActiveFlag,Class) values (1,1,'Ann','Lee','Y','1')",
                "Insert into RS_Blocks (Ref_DID,Chp_ID,UserType,Block_DID,Block_Subject,Block_Type,Block_Order) values (1,1,'R',2,3,1,1)")
        ' Chapters: a blank code and a taken code are refused on Save; a taken code on Add becomes a number.
        Ui.OnDialog(Of formChapters)(Sub(f)
                                         ' A code of one space counts as blank and is refused.
                                         SetT(f, "txtChapterCode", " ")
                                         Click(f, "btnSave")
                                         SetT(f, "txtChapterCode", "1")
                                         Click(f, "btnSave")
                                         Click(f, "btnAdd")
                                         Click(f, "btnOk")
                                     End Sub)
        Menu("tsmiChapters")
        Assert.True(Ui.Has("Chapter Code cannot be Blank") And Ui.Has("Chapter Code '1' already exists."), Sh())
        Assert.Equal("1,2", String.Join(",", clsGlobals.Dbo.GetTab("Select Chapter_Code from RS_Chapters order by Chp_ID", "c").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        Assert.Equal("2", clsGlobals.Chapter_Code)
        Ui.OnDialog(Of formChapters)(Sub(f)
                                         ' Switching back to chapter 1 so the later checks run in
                                         ' the seeded chapter.
                                         C(f, "ddlChapters").Text = "1"
                                         Click(f, "btnOk")
                                     End Sub)
        Menu("tsmiChapters")
        Assert.Equal(1, clsGlobals.Chp_ID)
        ' A ref whose name is taken, and a league whose name is taken.
        Ui.OnDialog(Of formRefAddEdit)(Sub(f)
                                           SetT(f, "txtFirstname", "Ann", "txtLastname", "Lee")
                                           Click(f, "cmdSave")
                                           Click(f, "cmdClose")
                                       End Sub)
        Click(clsGlobals.frmAll2, "btnAddRefs")
        ' The duplicate ref is refused by name.
        Assert.True(Ui.Has("Lee, Ann already Exists."), Sh())
        Ui.OnDialog(Of formLeagueAddEdit)(Sub(f)
                                              SetT(f, "cmbLeague", "Boys Var")
                                              Click(f, "cmdSave")
                                              Click(f, "cmdClose")
                                          End Sub)
        Click(clsGlobals.frmAll2, "btnAddLeagues")
        Assert.Equal(1, Count("Select count(*) from RS_Refs"))
        ' The duplicate league is not saved either, so one league remains.
        Assert.Equal(1, Count("Select count(*) from RS_Leagues"))
        ' A game whose teams are the same (refused where refs are assigned), and a ref blocked
        ' from the visiting team (a warning; answered No, the game is not saved).
        clsGlobals.DBPrefs.bAssignRefs = True
        clsGlobals.DBPrefs.bAllowBlocks = True
        Dim n = Ui.Shown.Count
        Ui.OnDialog(Of formGameAddEdit)(Sub(f)
                                            Pick(f, "cmbHomeTeam", "Eagles")
                                            Pick(f, "cmbVisitingTeam", "Eagles")
                                            CType(C(f, "dtpGameDate"), DateTimePicker).Value = Today.AddDays(3)
                                            ' Eagles against Eagles raises the same-teams box,
                                            ' which takes the default Yes and is not saved.
                                            Click(f, "cmdSave")
                                            Pick(f, "cmbVisitingTeam", "Hawks")
                                            Pick(f, "cmbRef1", "Lee, Ann")
                                            ' No is queued only now, so it goes to the
                                            ' blocked-team warning the next save raises and not to
                                            ' the earlier box.
                                            Ui.Answers.Enqueue(DialogResult.No)
                                            Click(f, "cmdSave")
                                            Click(f, "cmdClose")
                                        End Sub)
        Click(clsGlobals.frmAll2, "btnAddGames")
        Assert.True(Ui.Failure Is Nothing, Ui.Failure?.ToString & Sh())
        Assert.True(Ui.Has("Home Team and Visiting Team are the same."), Sh())
        Assert.True(Ui.Has("has Team(s) 'Blocked'"), Sh())
        ' Neither attempt wrote a game.
        Assert.Equal(0, Count("Select count(*) from RS_Games"))
    End Sub

End Class
