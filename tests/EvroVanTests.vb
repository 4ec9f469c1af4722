Option Strict Off
Option Explicit On

Imports System.IO
Imports EvroVan
Imports Xunit

''' <summary>
''' Placing this class in the same xUnit collection as MDATests makes xUnit run the two classes one
''' after the other rather than in parallel.
''' </summary>
<Collection("EvroVan and MDA")>
Public Class EvroVanTests

    ''' <summary>A workbook whose first sheet (People) is not the first by name.</summary>
    Private Shared Function MakeWorkbook(ByVal Dir As String) As String
        ' The workbook is written to the given folder under a fixed name, so each call in one
        ' folder replaces the previous file.
        Dim File As String = Path.Combine(Dir, "people.xls")
        Dim Wb As New NPOI.HSSF.UserModel.HSSFWorkbook()
        Dim Sh = Wb.CreateSheet("People")
        Dim R = Sh.CreateRow(0)
        ' Row 0 holds the column titles. The readers below take it as the header, which leaves two
        ' data rows: Ann and Bob.
        R.CreateCell(0).SetCellValue("Name")
        R.CreateCell(1).SetCellValue("Age")
        R = Sh.CreateRow(1)
        R.CreateCell(0).SetCellValue("Ann")
        R.CreateCell(1).SetCellValue(31)
        R = Sh.CreateRow(2)
        R.CreateCell(0).SetCellValue("Bob")
        R.CreateCell(1).SetCellValue(42)
        ' Aardvark is added second, but it sorts before People. A reader that ordered sheets by
        ' name would report Aardvark, while the tests expect People, the sheet at position 0.
        Wb.CreateSheet("Aardvark").CreateRow(0).CreateCell(0).SetCellValue("X")
        ' FileMode.Create makes the file or truncates an existing one before NPOI writes the whole
        ' workbook into the stream.
        Using Fs As New FileStream(File, FileMode.Create)
            Wb.Write(Fs)
        End Using
        Return File
    End Function

    <Fact>
    Public Sub DataSource_OpensAccessFile_ListsItsTables()
        ' Closer.Shown is checked to be empty at the end of the block, so any message the data
        ' source shows along the way fails the test.
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher
            Dim File As String = Tmp.File("source.mdb")
            Dim Cat As New ADOX.Catalog()
            ' ADOX makes an empty Jet database file first, so the data source has an existing file
            ' to open.
            Cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File & ";")
            Dim Ds As New clsDataSource
            ' In these tests type 1 goes with strDbFile for an Access file, and type 3 with
            ' strExcelFile for a workbook.
            Ds.dsInfo.IDatabaseType = 1
            Ds.dsInfo.strDbFile = File
            Ds.OpenDataSource()
            Assert.True(Ds.Dbo.bDBOpen)
            ' The tables are made after the first open. Only the second OpenDataSource below can
            ' therefore list them in TblofTbls.
            Ds.Dbo.GenNonQuerySql("CREATE TABLE Teams (Team_ID int, Team_Name varchar(50))")
            Ds.Dbo.GenNonQuerySql("CREATE TABLE Games (Game_ID int)")
            ' A second open of the same source reuses the connection and lists the new tables.
            Ds.OpenDataSource()
            ' The names are sorted so that the assertion does not depend on the order in which the
            ' catalogue returns its tables.
            Dim Names = Ds.TblofTbls.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Table_Name"))).OrderBy(Function(n) n).ToList()
            Assert.Equal(New String() {"Games", "Teams"}, Names)
            ' For an Access source no sheet name is set, so WorkSheetName stays empty.
            Assert.Equal("", Ds.WorkSheetName)
            ' The connection is closed inside the Using block, before TempFolder is disposed.
            Ds.Dbo.CloseDB()
            Assert.Empty(Closer.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub DataSource_OpensExcelWorkbook_SheetsAndFirstSheetName()
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher
            Dim File As String = MakeWorkbook(Tmp.Folder)
            Dim Ds As New clsDataSource
            Ds.dsInfo.IDatabaseType = 3
            Ds.dsInfo.strExcelFile = File
            Ds.OpenDataSource()
            Assert.True(Ds.Dbo.bDBOpen)
            ' WorkSheetName is the sheet at position 0 (People), not the alphabetically first one
            ' (Aardvark).
            Assert.Equal("People", Ds.WorkSheetName)
            Dim Names = Ds.TblofTbls.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Table_Name"))).OrderBy(Function(n) n).ToList()
            Assert.Equal(New String() {"Aardvark$", "People$"}, Names)
            ' The query MDACreator builds from the sheet name reads the sheet's rows.
            Dim Dt As DataTable = Ds.Dbo.GetTab("SELECT * FROM [" & Ds.WorkSheetName & "$]", "Sheet")
            ' Two rows come back because row 0 became the column names. Rows(1) is therefore Bob,
            ' and "Name" is a column title taken from that header row.
            Assert.Equal(2, Dt.Rows.Count)
            Assert.Equal("Bob", Dt.Rows(1)("Name").ToString)
            Ds.Dbo.CloseDB()
            Assert.Empty(Closer.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub GetWorkBookName_HandsBackFirstSheetName()
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher
            Dim Name As String = MakeWorkbook(Tmp.Folder)
            Dim Dbo As New clsDbo
            ' The path goes in through Name, and the same variable comes back holding the first
            ' sheet's name.
            Dbo.GetWorkBookName(Name)
            Assert.Equal("People", Name)
            Assert.Empty(Closer.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub GetSelm_ReturnsTheCheckedElements()
        ' Index 0 of Ele is unused; elements 1 to 3 are Date, Home and Visitor. ISef holds one
        ' flag per element. ISe lists the selected element numbers from index 1, and NSel is their
        ' count.
        Dim Ele() As String = {"", "Date", "Home", "Visitor"}
        Dim ISef(3), ISe(3) As Integer
        Dim NSel As Integer = 1
        Dim IRtn As Integer = -1
        ISe(1) = 3   ' Visitor comes in selected
        ' The user checks Home and presses OK.
        Using Tmr As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler Tmr.Tick, Sub()
                                     Dim F = Application.OpenForms.OfType(Of GetSelM)().FirstOrDefault(Function(x) x.Visible AndAlso x.Text = "Pick")
                                     If F Is Nothing Then Exit Sub
                                     ' The timer is stopped before the clicks so that a later tick
                                     ' cannot act on the dialog again while it closes.
                                     Tmr.Stop()
                                     ' The second list item (Home) is checked. Visitor is already
                                     ' checked because ISe(1) = 3 came in selected.
                                     CType(F.Controls.Find("clbEle", True)(0), CheckedListBox).SetItemChecked(1, True)
                                     CType(F.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                 End Sub
            Tmr.Start()
            GSubs.GetSelm(Ele, ISef, 3, "Pick", NSel, ISe, IRtn)
        End Using
        ' After OK, IRtn is 0, and the selection is in element order: Home (2) and then Visitor
        ' (3). ISef flags elements 2 and 3, and index 0 stays 0.
        Assert.Equal(0, IRtn)
        Assert.Equal(2, NSel)
        Assert.Equal(New Integer() {2, 3}, New Integer() {ISe(1), ISe(2)})
        Assert.Equal(New Integer() {0, 0, 1, 1}, ISef)
    End Sub

    <Fact>
    Public Sub GSubs_SingPlrl_FollowTheTrailingS()
        ' Sing drops a trailing S in either case and leaves a word without one unchanged. Plrl
        ' adds an s that matches the word's case (TEAM gives TEAMS) and leaves a word already
        ' ending in s alone.
        Assert.Equal("Team", GSubs.Sing("Teams"))
        Assert.Equal("Team", GSubs.Sing("Team"))
        Assert.Equal("REF", GSubs.Sing("REFS"))
        Assert.Equal("Teams", GSubs.Plrl("Team"))
        Assert.Equal("TEAMS", GSubs.Plrl("TEAM"))
        Assert.Equal("Teams", GSubs.Plrl("Teams"))
        ' SingPlrl chooses by the count: 1 gives the singular and 2 the plural.
        Assert.Equal("Team", GSubs.SingPlrl("Teams", 1))
        Assert.Equal("Teams", GSubs.SingPlrl("Team", 2))
    End Sub

    <Fact>
    Public Sub GSubs_FileParts_SplitsAtLastSeparator()
        ' Both outputs start as "x", so the asserts prove that each call overwrites them,
        ' including Dir becoming "" when the path has no separator.
        Dim Dir As String = "x", Name As String = "x"
        GSubs.FileParts("C:\Data\Chapters\ref.mdb", Dir, Name)
        ' Dir keeps the trailing separator, so Dir & Name rebuilds the full path.
        Assert.Equal("C:\Data\Chapters\", Dir)
        Assert.Equal("ref.mdb", Name)
        GSubs.FileParts("ref.mdb", Dir, Name)
        Assert.Equal("", Dir)
        Assert.Equal("ref.mdb", Name)
        ' A Linux path splits at its last slash.
        GSubs.FileParts("/home/x/db/ref.mdb", Dir, Name)
        Assert.Equal("/home/x/db/", Dir)
        Assert.Equal("ref.mdb", Name)
    End Sub

    <Fact>
    Public Sub GSubs_AddExt_AddsOrReplacesTheExtension()
        Dim F As String = "games"
        ' With mode 0 the extension is added only when the name has none, and the leading dot is
        ' optional ("mdb" and ".mdb" both work).
        GSubs.AddExt(F, "mdb", 0)
        Assert.Equal("games.mdb", F)
        F = "games.txt"
        GSubs.AddExt(F, ".mdb", 0)
        Assert.Equal("games.txt", F)
        GSubs.AddExt(F, ".mdb", 1)
        Assert.Equal("games.mdb", F)
        GSubs.RmvExt(F)
        Assert.Equal("games", F)
    End Sub

    <Fact>
    Public Sub GSubs_SqlQuoting_DoublesQuotesAndBrackets()
        ' FixSQLConst doubles each single quote, FixSqlConstQ also wraps the result in quotes, and
        ' RQ strips the quotes out.
        Assert.Equal("O''Neil", GSubs.FixSQLConst("O'Neil"))
        Assert.Equal("Smith", GSubs.FixSQLConst("Smith"))
        Assert.Equal("'O''Neil'", GSubs.FixSqlConstQ("O'Neil"))
        Assert.Equal("'Smith'", GSubs.FixSqlConstQ("Smith"))
        Assert.Equal("ONeil", GSubs.RQ("O'Neil"))
        Assert.Equal("[Game Date]", GSubs.AddBraket("Game Date"))
        ' AddBraket does not wrap a name that is already bracketed.
        Assert.Equal("[Game Date]", GSubs.AddBraket("[Game Date]"))
        Assert.Equal("Game Date", GSubs.RemoveBraket("[Game Date]"))
        ' The module twin that MDA and MDACreator call unqualified.
        Assert.Equal("[Teams]", GlbSubs.AB("Teams"))
        ' AddTableName joins the table and the field with a dot and adds no brackets.
        Assert.Equal("Teams.Team_ID", GlbSubs.AddTableName("Teams", "Team_ID"))
    End Sub

    <Fact>
    Public Sub GSubs_SrchCL_FindsOrGivesTheInsertPosition()
        ' Ray is sorted and 1-based. IMode 1 means found, with IPos at the match. IMode 0 means
        ' absent, with IPos where the word would be inserted.
        Dim Ray() As String = {"", "Apple", "Banana", "Cherry"}
        Dim IMode, IPos As Integer
        GSubs.SrchCL("Banana", Ray, 3, IMode, IPos, 0)
        Assert.Equal((1, 2), (IMode, IPos))
        GSubs.SrchCL("Blueberry", Ray, 3, IMode, IPos, 0)
        ' Blueberry falls between Banana (2) and Cherry (3), so it would go in at 3. Zucchini goes
        ' after the last item at 3 + 1 = 4, and Aardvark goes in at 1.
        Assert.Equal((0, 3), (IMode, IPos))
        GSubs.SrchCL("Zucchini", Ray, 3, IMode, IPos, 0)
        Assert.Equal((0, 4), (IMode, IPos))
        GSubs.SrchCL("Aardvark", Ray, 3, IMode, IPos, 0)
        Assert.Equal((0, 1), (IMode, IPos))
        ' LN compares only the first LN characters.
        GSubs.SrchCL("Chocolate", Ray, 3, IMode, IPos, 2)
        Assert.Equal((1, 3), (IMode, IPos))
        ' With a count of 0 the list is empty, and the insert position is 1.
        GSubs.SrchCL("Apple", Ray, 0, IMode, IPos, 0)
        Assert.Equal((0, 1), (IMode, IPos))
    End Sub

    <Fact>
    Public Sub GSubs_Sorts_OrderFromIndexOneAndCarryTheCompanion()
        ' Element 0 (99) lies outside the sorted range and stays put. The values 5, 3, 9, 1 become
        ' 1, 3, 5, 9, and each Tag moves with its value (10 stays with 1).
        Dim I() As Integer = {99, 5, 3, 9, 1}
        Dim Tag() As Integer = {0, 50, 30, 90, 10}
        GSubs.SortBW(I, Tag, 4, 2)
        Assert.Equal(New Integer() {99, 1, 3, 5, 9}, I)
        Assert.Equal(New Integer() {0, 10, 30, 50, 90}, Tag)

        Dim C() As String = {"", "b", "a", "c"}
        Dim CTag() As Integer = {0, 2, 1, 3}
        ' Per the test comments, the last argument 2 gives descending order here and 1 gives
        ' ascending order in SortDW. Each CTag follows its letter.
        GSubs.SortCW2(C, CTag, 3, 2, 2)   ' descending
        Assert.Equal(New String() {"", "c", "b", "a"}, C)
        Assert.Equal(New Integer() {0, 3, 2, 1}, CTag)

        Dim D() As Double = {0, 2.5, -1, 7}
        Dim DTag() As Integer = {0, 1, 2, 3}
        GSubs.SortDW(D, DTag, 3, 2, 1)    ' ascending
        ' -1 moves from index 2 to index 1 and takes its tag 2 with it.
        Assert.Equal(New Double() {0, -1, 2.5, 7}, D)
        Assert.Equal(New Integer() {0, 2, 1, 3}, DTag)

        ' SortCW compares without case; SortCWB carries a second text array and the numbers.
        Dim W() As String = {"", "beta", "Alpha", "gamma"}
        Dim W2() As String = {"", "B", "A", "G"}
        ' W2 is carried along with W, so "A" follows Alpha to index 1.
        GSubs.SortCW(W, W2, 3, 2)
        Assert.Equal(New String() {"", "Alpha", "beta", "gamma"}, W)
        Assert.Equal(New String() {"", "A", "B", "G"}, W2)
        Dim K() As String = {"", "Smith", "Jones", "Brown"}
        Dim K2() As String = {"", "S", "J", "B"}
        Dim KI() As Integer = {0, 1, 2, 3}
        ' KI keeps each name's original position: Brown came from 3 and Smith from 1.
        GSubs.SortCWB(K, K2, KI, 3, 2)
        Assert.Equal(New String() {"", "Brown", "Jones", "Smith"}, K)
        Assert.Equal(New String() {"", "B", "J", "S"}, K2)
        Assert.Equal(New Integer() {0, 3, 2, 1}, KI)
    End Sub
End Class
