Option Strict Off
Option Explicit On

Imports System.IO
Imports Xunit

''' <summary>
''' The MDA engine's jobs on an Access file: a 2-dimension cube, Product (Apple, Banana, Cherry;
''' attribute Color) by Region (North, South), with cell (p, r) = 10 * p + r.
''' </summary>
<Collection("EvroVan and MDA")>
Public Class MDATests

    ''' <summary>
    ''' For example, Cell(2, 1) = 21 and Cell(3, 2) = 32, so each read value shows which element
    ''' pair it came from.
    ''' </summary>
    Private Shared Function Cell(ByVal P As Integer, ByVal R As Integer) As Double
        Return 10 * P + R
    End Function

    ''' <summary>Builds the cube with clsDatabase.Create and fills it through clsMDA.DbWriteByPos.</summary>
    Private Shared Function MakeCube(ByVal Tmp As TempFolder, ByVal Closer As MsgBoxCatcher) As String
        Dim File As String = Tmp.File("cube.mdb")
        ' Type 1 opens the file as an Access database, as in the EvroVan tests.
        Dim DB As New MDA.clsDatabase(1, File)
        ' Index 0 is unused, so dimension 1 is Product and dimension 2 is Region.
        Dim DimTit() As String = {"", "Product", "Region"}
        ' NAtr counts each dimension's fields: Product has ID, name, Color and type (4), and
        ' Region has 3. Atrs is sized to the larger count.
        Dim NAtr() As Integer = {0, 4, 3}
        Dim Atrs(2, 4) As String
        Atrs(1, 1) = "Product_ID" : Atrs(1, 2) = "Product" : Atrs(1, 3) = "Color" : Atrs(1, 4) = "MDA_Element_Type"
        Atrs(2, 1) = "Region_ID" : Atrs(2, 2) = "Region" : Atrs(2, 3) = "MDA_Element_Type"
        Assert.True(DB.Create(2, DimTit, NAtr, Atrs))
        ' The attribute array is 1-based, so Color goes in slot 1.
        DB.DimTables(1).Insert(1, "Apple", 1, {"", "Red"}, "Base_Element")
        DB.DimTables(1).Insert(2, "Banana", 1, {"", "Yellow"}, "Base_Element")
        DB.DimTables(1).Insert(3, "Cherry", 1, {"", "Red"}, "Base_Element")
        ' InsertAll numbers the titles from 1, giving North 1 and South 2.
        DB.DimTables(2).InsertAll(2, {"", "North", "South"})
        ' The status form is closed before the database is closed.
        DB.CloseStatusForm()
        DB.Close()

        Dim M As MDA.clsMDA = OpenCube(File)
        For P As Integer = 1 To 3
            For R As Integer = 1 To 2
                ' Index 0 of the position array is unused; slot 1 is the Product element and slot
                ' 2 the Region element.
                M.DbWriteByPos({0, P, R}, Cell(P, R))
            Next
        Next
        M.DbClose()
        Assert.Empty(Closer.Shown)
        Return File
    End Function

    Private Shared Function OpenCube(ByVal File As String) As MDA.clsMDA
        Dim M As New MDA.clsMDA
        Dim IRtn As Integer = -1
        ' DB and FullName are set before DbOpen, and an IRtn of 0 means the open succeeded.
        M.DB = New MDA.clsDatabase(1, File)
        M.FullName = File
        M.DbOpen(1, IRtn)
        Assert.Equal(0, IRtn)
        Return M
    End Function

    Private Shared Function Read(ByVal M As MDA.clsMDA, ByVal P As Integer, ByVal R As Integer) As Double
        ' V starts at -1, so a read that sets nothing shows up in the assertion.
        Dim V As Double = -1
        M.DbReadByPos({0, P, R}, V)
        Return V
    End Function

    <Fact>
    Public Sub Cube_CreateOpenWriteRead()
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher
            Dim File As String = MakeCube(Tmp, Closer)
            Dim M As MDA.clsMDA = OpenCube(File)
            Assert.Equal(2, M.NDim)
            Assert.Equal("Region", M.DimTit(2))
            Assert.Equal(3, M.NElmtA(1))
            Assert.Equal(2, M.NElmtA(2))
            ' Etit takes the element first and the dimension second.
            Assert.Equal("Cherry", M.Etit(3, 1))
            ' The four attribute fields match NAtr(1).
            Assert.Equal(4, M.EleTabs(1).NAtFlds)
            Assert.Equal(Cell(2, 1), Read(M, 2, 1))
            Assert.Equal(Cell(3, 2), Read(M, 3, 2))
            ' An overwrite is kept.
            M.DbWriteByPos({0, 2, 1}, 7.5)
            M.DbClose()
            M = OpenCube(File)
            Assert.Equal(7.5, Read(M, 2, 1))
            Assert.Equal(Cell(1, 2), Read(M, 1, 2))
            M.DbClose()
            Assert.Empty(Closer.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub CalculatedElements_SumAndSubtractTheirStoredLists()
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher
            Dim File As String = MakeCube(Tmp, Closer)
            Dim M As MDA.clsMDA = OpenCube(File)
            ' EleTabs(1) is the Product dimension, and both calculations are added to it.
            Dim Et As MDA.clsMDAEleTab = M.EleTabs(1)
            ' As frmCalcDef's OK and frmCalc's Add store them.
            Dim Sum As New MDA.clsCalculation
            Sum.Title = "Red Fruit"
            Sum.IType = MDA.CalcType.Aggregation
            ' Value1 is the key under which PutAggElements stores the element list, so a new GUID
            ' keeps the lists apart.
            Sum.Value1 = Guid.NewGuid.ToString
            Sum.List.Add(1) : Sum.List.Add(3)
            Sum.PutAggElements(Et, Sum.Value1.Trim, Sum.List)
            Sum.bAdded = True
            Et.Calcs.Add(Sum)
            Dim Dif As New MDA.clsCalculation
            Dif.Title = "Apple+Banana-Cherry"
            Dif.IType = MDA.CalcType.Subtraction
            Dif.Value1 = Guid.NewGuid.ToString
            Dif.List.Add(1) : Dif.List.Add(2)
            Dif.PutAggElements(Et, Dif.Value1.Trim, Dif.List)
            Dif.Value2 = Guid.NewGuid.ToString
            Dif.List2.Add(3)
            ' A subtraction stores two lists: the added elements under Value1 and the subtracted
            ' ones under Value2.
            Dif.PutAggElements(Et, Dif.Value2.Trim, Dif.List2)
            Dif.bAdded = True
            Et.Calcs.Add(Dif)
            ' PutCalcs(True) writes both calculations before the cube is closed.
            Et.PutCalcs(True)
            M.DbClose()

            ' Reopened, the calculations come from MDA_Calculations and their lists from
            ' MDA_Calculations_Agg.
            M = OpenCube(File)
            ' The 3 base products plus 2 calculations give 5 elements. Calculated elements follow
            ' the base ones, so Red Fruit is 4 and the subtraction is 5.
            Assert.Equal(5, M.NElmtA(1))
            Assert.Equal(3, M.NElmtNonCalc(1))
            Assert.Equal("Red Fruit", M.Etit(4, 1))
            Assert.Equal(0, M.EleTabs(1).Calcs(1).List.Count)
            ' Red Fruit at South is 12 + 32 = 44, and the subtraction at North is 11 + 21 - 31 =
            ' 1.
            Assert.Equal(Cell(1, 2) + Cell(3, 2), Read(M, 4, 2))
            Assert.Equal(Cell(1, 1) + Cell(2, 1) - Cell(3, 1), Read(M, 5, 1))
            Assert.Equal(New Object() {1, 3}, M.EleTabs(1).Calcs(1).List.ToArray())

            ' Writing to a calculated element changes nothing.
            M.DbWriteByPos({0, 4, 2}, 1000)
            Assert.Equal(Cell(1, 2) + Cell(3, 2), Read(M, 4, 2))

            ' ClearOut removes the stored lists (frmCalc's Delete).
            Dim C As MDA.clsCalculation = M.EleTabs(1).Calcs(2)
            ' Calcs(2) is the subtraction, and ClearOut removes both of its stored lists.
            C.ClearOut(M.EleTabs(1).cnn)
            Dim L As New ArrayList
            ' L is reused for both checks, which pass only while GetAggElements adds nothing.
            C.GetAggElements(M.EleTabs(1), C.Value1, L)
            Assert.Empty(L)
            C.GetAggElements(M.EleTabs(1), C.Value2, L)
            Assert.Empty(L)
            M.DbClose()
            Assert.Empty(Closer.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub CalculatedElements_ShareAndDivision_UseTheirStoredValues()
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher
            Dim File As String = MakeCube(Tmp, Closer)
            Dim M As MDA.clsMDA = OpenCube(File)
            Dim Et As MDA.clsMDAEleTab = M.EleTabs(1)
            ' Share: element Value1 as a percentage of the same element at element Value3 of
            ' dimension Value2 (Apple in each Region as % of Apple North).
            Dim Shr As New MDA.clsCalculation
            Shr.Title = "Apple % of North"
            Shr.IType = MDA.CalcType.Share
            ' Value1 1 is Apple, Value2 2 is the Region dimension and Value3 1 is North. Apple
            ' South reads 12 / 11 * 100, and Apple North reads 100.
            Shr.Value1 = "1" : Shr.Value2 = "2" : Shr.Value3 = "1"
            Et.Calcs.Add(Shr)
            ' Division: Apple / Banana in dimension Value1, times the factor Value4.
            Dim Dv As New MDA.clsCalculation
            Dv.Title = "Half Apple per Banana"
            Dv.IType = MDA.CalcType.Division
            ' Apple (Value2 1) over Banana (Value3 2) in dimension 1, times 0.5: North gives 11 /
            ' 21 * 0.5.
            Dv.Value1 = "1" : Dv.Value2 = "1" : Dv.Value3 = "2" : Dv.Value4 = "0.5"
            Et.Calcs.Add(Dv)
            Et.PutCalcs(True)
            M.DbClose()

            M = OpenCube(File)
            ' Results are compared to 9 decimal places because the division does not give exact
            ' doubles.
            Assert.Equal(Cell(1, 2) / Cell(1, 1) * 100.0, Read(M, 4, 2), 9)
            Assert.Equal(100.0, Read(M, 4, 1), 9)
            Assert.Equal(Cell(1, 1) / Cell(2, 1) * 0.5, Read(M, 5, 1), 9)
            Assert.Equal(Cell(1, 2) / Cell(2, 2) * 0.5, Read(M, 5, 2), 9)
            M.DbClose()
            Assert.Empty(Closer.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub DbCopy2NewMDA_CopiesTheSelectedSubCube()
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher
            Dim File As String = MakeCube(Tmp, Closer)
            Dim M As MDA.clsMDA = OpenCube(File)
            ' Apple and Cherry by every Region.
            M.NseSet(1, 2)
            M.IseSet(1, 1, 1) : M.IseFSet(1, 1, 1)
            M.IseSet(2, 1, 3) : M.IseFSet(3, 1, 1)
            ' SelectAll(2) takes every Region, so the copy is Apple and Cherry by North and South.
            M.SelectAll(2)
            Dim DBI As New EvroVan.clsDBAccessInfo
            DBI.IDatabaseType = 1
            DBI.strDbFile = Tmp.File("copy.mdb")
            ' The call is expected to return False here while the build completes, as the message
            ' check below shows.
            Assert.False(M.DbCopy2NewMDA(DBI, False, 1, Nothing, 0))
            M.DbClose()
            ' Only the text before the first "|" of the joined messages is compared.
            Assert.Equal("MDA Database Build Completed.", String.Join(" / ", Closer.Shown).Split("|"c)(0))

            Dim M2 As MDA.clsMDA = OpenCube(DBI.strDbFile)
            Assert.Equal(2, M2.NElmtA(1))
            Assert.Equal(2, M2.NElmtA(2))
            ' The copy numbers its elements afresh, so Cherry becomes element 2 and keeps its
            ' Color.
            Assert.Equal("Apple", M2.Etit(1, 1))
            Assert.Equal("Cherry", M2.Etit(2, 1))
            Assert.Equal("Red", M2.EleTabs(1).GetAtVal(2, 3))
            ' Copy position (2, 1) is Cherry North, 31, and (1, 2) is Apple South, 12.
            Assert.Equal(Cell(3, 1), Read(M2, 2, 1))
            Assert.Equal(Cell(1, 2), Read(M2, 1, 2))
            M2.DbClose()
            ' The completion box is the only message across the copy and the reopen.
            Assert.Single(Closer.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub Present_OpensTheSelectionMenu()
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher
            Dim File As String = MakeCube(Tmp, Closer)
            Dim M As MDA.clsMDA = OpenCube(File)
            M.NseSet(1, 1)
            M.IseSet(1, 1, 2) : M.IseFSet(2, 1, 1)
            ' Present shows frmSelMenuS and returns while it stays open. The test then finds that
            ' form by its SelAts.
            M.Present(0, 1)
            Dim F As MDA.frmSelMenuS = Application.OpenForms.OfType(Of MDA.frmSelMenuS)().Single(Function(x) x.SelAts Is M.EleTabs)
            Try
                Assert.True(F.Visible)
                Assert.Same(M.EleTabs(1), F.Selat)
                Assert.Equal(4, F.ImageList1.Images.Count)
                Dim Tabs = CType(F.Controls.Find("TabStrip1", True)(0), TabControl)
                Assert.Equal(New String() {"Product", "Region"}, Tabs.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text).ToArray())
                Assert.Equal(New String() {"Apple", "Banana", "Cherry"}, F.lbAvl.Items.Cast(Of Object)().Select(Function(o) o.ToString).ToArray())
                ' Banana shows as selected because the selection set above holds element 2.
                Assert.Equal(New String() {"Banana"}, F.lbSel.Items.Cast(Of Object)().Select(Function(o) o.ToString).ToArray())
            Finally
                ' The form is closed in Finally so that a failed assertion leaves no open form for
                ' later tests.
                F.Close()
            End Try
            Assert.DoesNotContain(F, Application.OpenForms.Cast(Of Form)())
            M.DbClose()
            Assert.Empty(Closer.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub SelectionMenu_SearchByName_CountsTheMatches()
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher, Drv As New DialogDriver
            Dim File As String = MakeCube(Tmp, Closer)
            Dim M As MDA.clsMDA = OpenCube(File)
            M.Present(0, 1)
            Dim F As MDA.frmSelMenuS = Application.OpenForms.OfType(Of MDA.frmSelMenuS)().Single(Function(x) x.SelAts Is M.EleTabs)
            Dim Counts As New List(Of String)
            ' The dialog is shown from mnutitle_Click. BeginInvoke queues the searches on the
            ' message loop, so they run after Drive's tick has returned.
            Drv.Handle("TitSrch", Sub(s) s.BeginInvoke(Sub()
                                                          ' (option, pattern): Apple, Banana, Cherry; wildcards are on.
                                                          For Each c In {("optContainsString", "B*A*N*A*N*A"), ("optContainsString", "*A?Z"), ("optBeginsWith", "P?E"), ("optContainsWord", "A*")}
                                                              CType(DialogDriver.Ctl(s, c.Item1), RadioButton).Checked = True
                                                              CType(DialogDriver.Ctl(s, "Text1"), TextBox).Text = c.Item2
                                                              DialogDriver.Ctl(s, "btnSearch").PerformClick()
                                                              ' The match count is the text after the colon in
                                                              ' Label2.
                                                              Counts.Add(CType(DialogDriver.Ctl(s, "Label2"), Label).Text.Split(":"c)(1).Trim)
                                                          Next
                                                          DialogDriver.Ctl(s, "btnCancel").PerformClick()
                                                      End Sub))
            Try
                F.mnutitle_Click(Nothing, EventArgs.Empty)
            Finally
                F.Close()
            End Try
            ' Eleven pattern pieces, a leading "*" whose later piece fails, a retry after a failed
            ' piece ("P" of Apple) and a trailing "*" that takes the rest of the word.
            Assert.Equal({"1", "0", "0", "1"}, Counts.ToArray())
            Assert.Empty(Drv.Errors)
            M.DbClose()
        End Using
    End Sub

    <Fact>
    Public Sub SelectionMenu_CalculationsDialog_AddsASum()
        Using Tmp As New TempFolder, Closer As New MsgBoxCatcher, Drv As New DialogDriver
            Dim File As String = MakeCube(Tmp, Closer)
            Dim M As MDA.clsMDA = OpenCube(File)
            M.Present(0, 1)
            Dim F As MDA.frmSelMenuS = Application.OpenForms.OfType(Of MDA.frmSelMenuS)().Single(Function(x) x.SelAts Is M.EleTabs)
            ' Calculations -> Add Calculation (an aggregation) -> Select Elements: all -> OK -> Ok.
            Dim Listed As String = ""
            ' btnCalc opens frmCalc, its Add opens frmCalcDef, and bAddSelect there opens a second
            ' frmSelMenuS. Each action answers one dialog in that chain.
            Drv.Handle("frmCalc", Sub(c) c.BeginInvoke(Sub()
                                                          DialogDriver.Ctl(c, "btnAdd").PerformClick()
                                                          Listed = String.Join(",", CType(DialogDriver.Ctl(c, "lbCalcs"), ListBox).Items.Cast(Of Object))
                                                          DialogDriver.Ctl(c, "btnOk").PerformClick()
                                                      End Sub))
            Drv.Handle("frmCalcDef", Sub(d) d.BeginInvoke(Sub()
                                                             DialogDriver.Ctl(d, "bAddSelect").PerformClick()
                                                             DialogDriver.Ctl(d, "btnOk").PerformClick()
                                                         End Sub))
            Drv.Handle("frmSelMenuS", Sub(s)
                                          ' Registering frmSelMenuS makes Drive act on every
                                          ' visible one, including F, which is already open. The
                                          ' guard leaves F alone.
                                          If s Is F Then Exit Sub
                                          CType(s, MDA.frmSelMenuS).cmdSelAll.PerformClick()
                                          CType(s, MDA.frmSelMenuS).btnOK.PerformClick()
                                      End Sub)
            Try
                F.btnCalc.PerformClick()
                Assert.Empty(Drv.Errors)
                ' The new calculation takes the default title "Aggregation 1", and the menu's
                ' available list shows it too.
                Assert.Equal("Aggregation 1", Listed)
                Assert.Contains("Aggregation 1", F.lbAvl.Items.Cast(Of Object)().Select(Function(o) o.ToString))
            Finally
                F.Close()
            End Try
            M.DbClose()
            M = OpenCube(File)
            ' Selecting every product sums 12 + 22 + 32 = 66 at South, and the sum was stored,
            ' since it survives the reopen.
            Assert.Equal(Cell(1, 2) + Cell(2, 2) + Cell(3, 2), Read(M, 4, 2))
            M.DbClose()
            Assert.Empty(Closer.Shown)
        End Using
    End Sub
End Class
