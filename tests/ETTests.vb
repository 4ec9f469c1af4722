Option Strict Off
Imports System.IO
Imports OleDb
Imports Xunit

''' <summary>
''' 001_ET's element table on a table made by the test: picks through the selection menu (MDA's
''' frmSelMenuS, driven the way its user ticks rows), pre-ticked rows, the Paid/Not Paid Excel
''' export with subtotals, and the saved menu layout.
''' </summary>
Public Class ETTests

    ''' <summary>A refs table shaped like RefSched's TblRefs, set up as EtSelectRefs does.</summary>
    Private Shared Function RefsTable(cnn As OleDbConnection, Optional bSaveHier As Boolean = False) As ET.clsETEleTab
        ' The rows are added in Ref_ID order but not in name order, so the menu's sorted list
        ' (Able, Baer, Cole, Dunn) maps to ids 2, 4, 1, 3; the menu tests rely on that gap.
        Dim dt As New DataTable("Refs")
        dt.Columns.Add("Ref_ID", GetType(Integer))
        For Each c In {"LastName", "FirstName", "ActiveFlag", "Email", "Class"}
            dt.Columns.Add(c, GetType(String))
        Next
        dt.Rows.Add(1, "Cole", "Ann", "Y", "ann@x", "A")
        dt.Rows.Add(2, "Able", "Bob", "N", "bob@x", "B")
        dt.Rows.Add(3, "Dunn", "Cy", "Y", "cy@x", "A")
        dt.Rows.Add(4, "Baer", "Di", "Y", "di@x", "B")
        ' Element 0 of each array stays unused: TabSetup gets the counts 2 and 3, and the names
        ' are filled from index 1; the widths are left at zero.
        Dim Tit(2) As String, Fld(3) As String, IAtrWid(3) As Integer, IColWid(4) As Integer
        Tit(1) = "LastName" : Tit(2) = "FirstName"
        Fld(1) = "ActiveFlag" : Fld(2) = "Email" : Fld(3) = "Class"
        Dim et As New ET.clsETEleTab
        et.bSaveHierInfo = bSaveHier
        ' The "1" and "Refs" arguments together form the key '1 Refs' under which the layout is
        ' saved to t_GARTEVO_EleTabsHierarchy2 when bSaveHierInfo is on.
        et.TabSetup(cnn, dt, "1", "Refs", "Ref_ID", 2, Tit, 3, Fld, IAtrWid, IColWid)
        Return et
    End Function

    Private Shared Function Ids(t As DataTable) As String
        ' Ids are joined in the returned table's row order, so the asserts check order as well as
        ' membership.
        Return String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) r("Ref_ID").ToString))
    End Function

    ''' <summary>Selects the listed rows of the menu's available list and presses Select, then the button.</summary>
    Private Shared Sub PickAndPress(f As Form, button As String, ParamArray rows() As Integer)
        ' The indexes are 0-based positions in the sorted available list, not Ref_IDs.
        Dim lb As ListBox = DialogDriver.Ctl(f, "lbAvl")
        For Each r In rows
            lb.SetSelected(r, True)
        Next
        ' Select has to be pressed before the closing button, or the ticked rows never reach the
        ' selection.
        DialogDriver.Ctl(f, "cmdSel").PerformClick()
        DialogDriver.Ctl(f, button).PerformClick()
    End Sub

    <Fact>
    Public Sub MenuPicksRowsAndCancelKeepsNone()
        Using tmp As New TempFolder, boxes As New MsgBoxCatcher, drv As New DialogDriver, cnn = MDACreatorTests.Jet(tmp.File("rs.mdb"))
            Dim et = RefsTable(cnn)
            ' The list is sorted by name: Able, Baer, Cole, Dunn.
            drv.Handle("frmSelMenuS", Sub(f) PickAndPress(f, "btnOK", 3, 1))
            et.Present(1)
            ' Picks 3 and 1 are Dunn (id 3) and Baer (id 4); the result comes back in list order,
            ' Baer then Dunn, not in pick order.
            Assert.Equal("4,3", Ids(et.GetSelectedTable(False)))
            Assert.Equal(0, et.ICancel)

            Dim et2 = RefsTable(cnn)
            ' Able is moved to the selection before Cancel, yet nothing comes back, so Cancel
            ' discards picks already made.
            drv.Handle("frmSelMenuS", Sub(f) PickAndPress(f, "btnCancel", 0))
            et2.Present(1)
            Assert.Equal(1, et2.ICancel)
            Assert.Equal(0, et2.GetSelectedTable(False).Rows.Count)
            Assert.Empty(drv.Errors)
        End Using
    End Sub

    <Fact>
    Public Sub PreTickedRowsComeBackSelected()
        Using tmp As New TempFolder, boxes As New MsgBoxCatcher, drv As New DialogDriver, cnn = MDACreatorTests.Jet(tmp.File("rs.mdb"))
            Dim et = RefsTable(cnn)
            ' As clsGlobals.AddCurSelects does: 1-based view rows of the already blocked refs.
            For IRow = 0 To et.DT.Rows.Count - 1
                ' IRow + 1 turns the 0-based view index into the 1-based row that AddSel takes;
                ' ids 2 and 3 are Able and Dunn, view rows 1 and 4, and return as "2,3".
                If {2, 3}.Contains(et.DV(IRow).Row("Ref_ID")) Then et.AddSel(IRow + 1, et.Nse + 1)
            Next
            drv.Handle("frmSelMenuS", Sub(f) DialogDriver.Ctl(f, "btnOK").PerformClick())
            et.Present(1)
            Assert.Equal("2,3", Ids(et.GetSelectedTable(False)))
            Assert.Empty(drv.Errors)
        End Using
    End Sub

    <Fact>
    Public Sub MenuLayoutIsSavedAndReadBack()
        Using tmp As New TempFolder, boxes As New MsgBoxCatcher, drv As New DialogDriver, cnn = MDACreatorTests.Jet(tmp.File("rs.mdb"))
            Dim et = RefsTable(cnn, True)
            ' The organize dialog's outcome: sort by ActiveFlag, then name; show the name and Email.
            et.SetSort(1, {0, 1})
            et.SetDisplay(2, {0, 4, 2})
            drv.Handle("frmSelMenuS", Sub(f) DialogDriver.Ctl(f, "btnOK").PerformClick())
            et.Present(1)
            Assert.Empty(drv.Errors)

            ' A second table built over the same connection with bSaveHier on reads the layout
            ' saved by the first Present.
            Dim et2 = RefsTable(cnn, True)
            ' One sort key was set, but two come back, 1 and 4, so the saved sort gains a further
            ' key.
            Assert.Equal({1, 4}, Enumerable.Range(1, et2.NAtrSrt).Select(Function(i) et2.IAtrSrtP(i)))
            Assert.Equal({4, 2}, Enumerable.Range(1, et2.NAtrDsp).Select(Function(i) et2.IAtrDspP(i)))
            Assert.Equal(10, MDACreatorTests.Rows(cnn, "Select * From t_GARTEVO_EleTabsHierarchy2 Where Table_Rs = '1 Refs'").Count)
        End Using
    End Sub

    <Fact>
    Public Sub PaidNotPaidExportWritesRowsAndGroupSums()
        Using tmp As New TempFolder, boxes As New MsgBoxCatcher, cnn = MDACreatorTests.Jet(tmp.File("rs.mdb"))
            Dim NTit As Integer = 3
            Const MaxFld As Integer = 15
            Dim Tit(NTit) As String, Fld(MaxFld) As String, IAtrWid(MaxFld) As Integer, IColWid(MaxFld + 1) As Integer
            Tit(1) = "GameTitle" : Tit(2) = "RefPos" : Tit(3) = "Ref"
            Dim cols = {"AID", "GameTitle", "Ref", "HomeSchoolClub", "HomeTeamType", "HomeTeam", "Visitors", "GameDate",
                        "GID", "NumberRefs", "Status", "GameSiteFullName", "Fee", "Paid", "RefPos"}
            Dim tbl As New DataTable
            For i = 1 To MaxFld
                ' Fld is 1-based and cols 0-based, so attribute i is cols(i - 1): 2 GameTitle, 3
                ' Ref, 8 GameDate, 11 Status, 13 Fee, 14 Paid.
                Fld(i) = cols(i - 1)
                tbl.Columns.Add(Fld(i), If(Fld(i) = "GameDate", GetType(Date), If(Fld(i) = "Fee", GetType(Double), GetType(String))))
            Next
            For Each r In {({"Adams, A", "N", #1/2/2024#, "G1", "Confirmed", 20.0}), ({"Adams, A", "Y", #1/1/2024#, "G2", "Confirmed", 25.0}),
                           ({"Adams, A", "Y", #1/3/2024#, "G3", "Confirmed", 30.0}), ({"Baker, B", "N", #1/4/2024#, "G4", "Open", 15.0})}
                Dim row = tbl.NewRow()
                row("Ref") = r(0) : row("Paid") = r(1) : row("GameDate") = r(2) : row("GameTitle") = r(3) : row("Status") = r(4) : row("Fee") = r(5)
                tbl.Rows.Add(row)
            Next

            ' EtExportPaidNotPaidAsss's settings, answered "No" to "Show Menus?".
            Dim et As New ET.clsETEleTab
            et.bSaveHierInfo = True
            et.ExcelOn = True
            et.TabSetup(cnn, tbl, "1", "Assignments_Report", "Assignment_ID", 3, Tit, MaxFld, Fld, IAtrWid, IColWid)
            et.IHierOn = 1 : et.bAskNameOff = True : et.IncludeFldName = 1 : et.bEEJustNum = False : et.NEEDecPlc = 2
            ' Displays Ref, Paid, GameTitle and Fee.
            et.NAtrDsp = 4 : ReDim et.IAtrDsp(16) : et.IAtrDsp(1) = 3 : et.IAtrDsp(2) = 14 : et.IAtrDsp(3) = 2 : et.IAtrDsp(4) = 13
            ' Sorts by Ref, then Paid, then GameDate, so Adams N comes before Adams Y, and G2 (Jan
            ' 1) before G3 (Jan 3).
            et.NAtrSrt = 3 : ReDim et.IAtrSrt(16) : et.IAtrSrt(1) = 3 : et.IAtrSrt(2) = 14 : et.IAtrSrt(3) = 8
            ' The arrays are only filled in here; SetSort is what applies them.
            et.SetSort(et.NAtrSrt, et.IAtrSrt)
            ' Exports Ref, Paid, GameTitle, Status and Fee, the same five columns the check reads
            ' back.
            et.NEESel = 5 : ReDim et.IEESel(16) : et.IEESel(1) = 3 : et.IEESel(2) = 14 : et.IEESel(3) = 2 : et.IEESel(4) = 11 : et.IEESel(5) = 13
            ' Fee (13) is the only summed attribute.
            et.NAgg = 1 : ReDim et.IAgg(16) : et.IAgg(1) = 13
            et.NAggGrp = 2 : ReDim et.IAggGrp(16) : et.IAggGrp(1) = 2 : et.IAggGrp(2) = 3

            ' Points the workbook output at the test folder; the Finally clears it so later tests
            ' don't write there.
            Environment.SetEnvironmentVariable(ExcelShowDir, tmp.Folder)
            Try
                et.ExportExcel(False)
            Finally
                Environment.SetEnvironmentVariable(ExcelShowDir, Nothing)
            End Try
            ' No message box may appear, since bAskNameOff keeps the export from asking for a
            ' name.
            Assert.Empty(boxes.Shown)

            ' Detail rows, a total per (Ref, Paid) and per Ref, a blank row after each closed group
            ' (Excel takes the written "20.00" as the number 20).
            Using xl As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & tmp.File("Assignments_Report.xlsx") & ";Extended Properties=""Excel 12.0;HDR=YES;""")
                ' HDR=YES makes the first sheet row the column names used in the query.
                xl.Open()
                ' Adams Y gives 25 + 30 = 55 and Adams overall 20 + 55 = 75; Baker's single 15 is
                ' both its (Ref, Paid) total and its Ref total. Take(11) stops at Baker's total,
                ' before any rows that follow it.
                Assert.Equal({"Adams, A|N|G1|Confirmed|20", "Adams, A|N|||20", "||||",
                              "Adams, A|Y|G2|Confirmed|25", "Adams, A|Y|G3|Confirmed|30", "Adams, A|Y|||55", "Adams, A||||75", "||||",
                              "Baker, B|N|G4|Open|15", "Baker, B|N|||15", "Baker, B||||15"},
                             MDACreatorTests.Rows(xl, "Select Ref, Paid, GameTitle, Status, Fee From [Assignments_Report$]").Take(11))
            End Using
        End Using
    End Sub

    ''' <summary>The Excel stand-in "shows" a workbook (Visible = True) by writing it into this folder.</summary>
    Private Const ExcelShowDir As String = "EXCEL_STANDIN_DIR"
End Class
