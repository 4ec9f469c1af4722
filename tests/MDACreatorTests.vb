Option Strict Off
Imports System.IO
Imports EvroVan
Imports OleDb
Imports Xunit

''' <summary>
''' Drives the modal dialogs of one test the way their user would: once each new open form of a
''' registered type is shown, its action runs (set the controls, then click the button).
''' </summary>
Friend Class DialogDriver
    Implements IDisposable

    ''' <summary>
    ''' A 50 ms Forms timer ticks on the UI thread, including inside a modal dialog's message loop.
    ''' This lets Drive act while the code under test is blocked in ShowDialog.
    ''' </summary>
    Private ReadOnly Tmr As New Windows.Forms.Timer With {.Interval = 50}
    ''' <summary>
    ''' Actions are keyed by form type name. Handle replaces any earlier action for that name, so a
    ''' test can register a fresh action between jobs.
    ''' </summary>
    Private ReadOnly Acts As New Dictionary(Of String, Action(Of Form))
    ''' <summary>
    ''' Each form that has been acted on is remembered here, so it gets its action only once
    ''' although the timer keeps ticking.
    ''' </summary>
    Private ReadOnly Done As New HashSet(Of Form)
    ''' <summary>
    ''' Errors collects the exceptions thrown by actions and the names of unexpected modal dialogs.
    ''' The tests join them into their assertion messages.
    ''' </summary>
    Public ReadOnly Errors As New List(Of String)

    Public Sub New()
        ' Driving starts in the constructor. An action must therefore be registered before the
        ' code under test shows its form.
        AddHandler Tmr.Tick, AddressOf Drive
        Tmr.Start()
    End Sub

    Public Sub Handle(typeName As String, act As Action(Of Form))
        Acts(typeName) = act
    End Sub

    ''' <summary>A control of the form by name (the designers declare them Friend).</summary>
    Public Shared Function Ctl(f As Form, name As String) As Object
        ' Searching all children finds controls inside containers. Index 0 throws when nothing
        ' matches, and inside Drive that exception is recorded in Errors.
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Sub Drive(sender As Object, e As EventArgs)
        ' OpenForms is copied first because actions open and close forms, which would change the
        ' collection during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim name = f.GetType().Name
            ' A form is acted on only when it is visible, belongs to this thread, has not been
            ' handled yet and is not a message box. It must also have an action or be modal, so
            ' modeless forms without an action are left alone.
            If f.Visible AndAlso Not f.InvokeRequired AndAlso Not Done.Contains(f) AndAlso name <> "MessageBoxForm" AndAlso (Acts.ContainsKey(name) OrElse f.Modal) Then
                Done.Add(f)
                Try
                    ' A modal form with no action goes through the catch below. There it is logged
                    ' and closed.
                    If Not Acts.ContainsKey(name) Then Throw New Exception("unexpected dialog")
                    Acts(name)(f)
                Catch ex As Exception
                    ' A modal dialog the test does not expect is closed, so the job cannot hang on it;
                    ' windows shown modeless (status, list windows) are left alone.
                    Errors.Add(name & ": " & ex.ToString())
                    ' Closing a modal form ends its ShowDialog call, so the code under test goes
                    ' on instead of waiting.
                    f.Close()
                End Try
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before it is disposed so that no further tick runs Drive.
        Tmr.Stop()
        Tmr.Dispose()
    End Sub
End Class

''' <summary>
''' 004_MDACreator: a query's table from an Access file or an Excel workbook (job 1) becomes an MDA
''' database (job 2), through clsMDABuilder with its dialogs driven as their user drives them.
''' </summary>
Public Class MDACreatorTests

    ''' <summary>Opens an Access file, first making it (as the program does, through ADOX) when missing.</summary>
    Friend Shared Function Jet(file As String) As OleDbConnection
        If Not IO.File.Exists(file) Then
            Dim cat As New ADOX.Catalog
            cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file & ";")
            ' The catalogue's connection is dropped before the file is opened again through OleDb.
            cat.ActiveConnection = Nothing
        End If
        Dim cnn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file & ";")
        cnn.Open()
        Return cnn
    End Function

    Friend Shared Sub Exec(cnn As OleDbConnection, sql As String, ParamArray vals() As Object)
        Using cmd As New OleDbCommand(sql, cnn)
            For Each v In vals
                ' The Jet OleDb provider binds parameters by position to the "?" markers, so the
                ' names p0, p1 and so on are only labels, and vals must follow the marker order.
                cmd.Parameters.AddWithValue("p" & cmd.Parameters.Count, v)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Friend Shared Function Rows(cnn As OleDbConnection, sql As String) As List(Of String)
        Dim dt As DataTable = Nothing
        Assert.True(GSubs.OpenTable(sql, dt, cnn), sql)
        ' Each row becomes its values joined by "|". For example, a Region row reads
        ' ID|name|attribute|element type.
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) CStr(v.ToString)))).ToList()
    End Function

    ''' <summary>Checks the items of a builder list box by their titles.</summary>
    Private Shared Sub Tick(f As Form, list As String, ParamArray titles() As String)
        Dim clb As CheckedListBox = DialogDriver.Ctl(f, list)
        For Each t In titles
            ' IndexOf gives -1 for a title that is not listed, and SetItemChecked then throws.
            ' Inside a driven action, that lands in DialogDriver.Errors.
            clb.SetItemChecked(clb.Items.IndexOf(t), True)
        Next
    End Sub

    Private Shared Function NewBuilder() As MDA_Creator.clsMDABuilder
        Dim b As New MDA_Creator.clsMDABuilder
        ' Init is called with a new PrefClass before the builder is used.
        b.Init(New MDA_Creator.PrefClass)
        Return b
    End Function

    <Fact>
    Public Sub AccessQueryBuildsCubeWithMeasuresAndAttributes()
        Using tmp As New TempFolder, boxes As New MsgBoxCatcher, drv As New DialogDriver
            Dim src = tmp.File("sales.mdb")
            Using cnn = Jet(src)
                Exec(cnn, "Create Table Sales (Region Text(20), Manager Text(20), Product Text(20), Amount Double, Qty Integer)")
                ' The expected sums come from these rows. East Bolt has Amount 10.5 + 4.0 = 14.5
                ' and Qty 1 + 2 = 3. East Nut has 2 and 5, West Nut has 7 and 3, and West Gear has
                ' 1.25 and 4.
                For Each r In {({"East", "Ann", "Bolt", 10.5, 1}), ({"East", "Ann", "Nut", 2.0, 5}), ({"East", "Ann", "Bolt", 4.0, 2}),
                               ({"West", "Bob", "Nut", 7.0, 3}), ({"West", "Bob", "Gear", 1.25, 4})}
                    Exec(cnn, "Insert Into Sales (Region, Manager, Product, Amount, Qty) Values (?,?,?,?,?)", r)
                Next
            End Using

            ' Job 1: with no stored query the SQL dialog opens on the file's table list; the user's
            ' query gives the builder's table.
            Dim b = NewBuilder()
            ' dbi has no stored query, so SetCreateTableForms opens frmCreateTableFromSql. That
            ' dialog's action must be registered first.
            Dim dbi As New clsDBAccessInfo With {.IDatabaseType = 1, .strDbFile = src}
            Dim tables As String = ""
            drv.Handle("frmCreateTableFromSql", Sub(f)
                                                    ' The table list is captured before OK to show that
                                                    ' the dialog lists the file's single table.
                                                    tables = String.Join(",", CType(DialogDriver.Ctl(f, "cmbTable"), ComboBox).Items.Cast(Of Object))
                                                    DialogDriver.Ctl(f, "txtSql").Text = "Select * From Sales Where Qty > 0"
                                                    DialogDriver.Ctl(f, "btnOK").PerformClick()
                                                End Sub)
            Assert.True(b.SetCreateTableForms(dbi))
            Assert.Equal("Sales", tables)
            ' Every row has Qty > 0, so all five rows reach DataTbl.
            Assert.Equal(5, b.DataTbl.Rows.Count)

            ' Job 2: the builder dialog picks two dimensions, two measures and all qualifying attributes.
            Dim cube = tmp.File("cube.mdb")
            drv.Handle("frmMDABuilder", Sub(f)
                                            Tick(f, "clbDims", "Region", "Product")
                                            Tick(f, "clbMeasures", "Amount", "Qty")
                                            DialogDriver.Ctl(f, "rbAllAttributes").Checked = True
                                            DialogDriver.Ctl(f, "txtMDAFile").Text = cube
                                            DialogDriver.Ctl(f, "btnOK").PerformClick()
                                        End Sub)
            Dim newDBI As New clsDBAccessInfo
            ' newDBI receives the new cube's file. The assertion message joins the message boxes
            ' and the driver errors, so a failed build shows why.
            Assert.True(b.CreateMDA(New clsDBAccessInfo With {.IDatabaseType = 1}, newDBI), String.Join(vbLf, boxes.Shown.Concat(drv.Errors)))
            Assert.Equal(cube, newDBI.strDbFile)

            Using cnn = Jet(cube)
                ' The two picked dimensions come first, followed by the added Measures dimension.
                Assert.Equal({"Region", "Product", "Measures"}, Rows(cnn, "Select Value From Dimensions"))
                ' Manager has one value per region, so it is the region's attribute; nothing qualifies for Product.
                Assert.Equal({"1|East|Ann|Base_Element", "2|West|Bob|Base_Element"}, Rows(cnn, "Select * From Region Order By Region_ID"))
                ' Element IDs follow alphabetical order (Bolt 1, Gear 2, Nut 3), not the order of
                ' the source rows.
                Assert.Equal({"1|Bolt|Base_Element", "2|Gear|Base_Element", "3|Nut|Base_Element"}, Rows(cnn, "Select * From Product Order By Product_ID"))
                Assert.Equal({"1|Amount|Base_Element", "2|Qty|Base_Element"}, Rows(cnn, "Select * From Measures Order By Measures_ID"))
                ' Sums per (Region, Product, Measure); Numbers_ID = Measure + (Region-1)*6 + (Product-1)*2.
                Assert.Equal({"1|1|1|1|14.5", "2|1|1|2|3", "5|1|3|1|2", "6|1|3|2|5",
                              "9|2|2|1|1.25", "10|2|2|2|4", "11|2|3|1|7", "12|2|3|2|3"},
                             Rows(cnn, "Select Numbers_ID, Region_ID, Product_ID, Measures_ID, Numbers From Numbers Order By Numbers_ID"))
            End Using

            ' A date dimension is grouped by day, also where the other dimension alternates within the day.
            Using cnn = Jet(src)
                ' The three sales fall on one day at different hours, and Nut sits between the two
                ' Bolt sales.
                Exec(cnn, "Create Table Sold (Sold DateTime, Product Text(20), Qty Integer)")
                For Each r In {({#3/1/2027 10:00 AM#, "Bolt", 1}), ({#3/1/2027 11:00 AM#, "Nut", 2}), ({#3/1/2027 12:00 PM#, "Bolt", 4})}
                    Exec(cnn, "Insert Into Sold (Sold, Product, Qty) Values (?,?,?)", r)
                Next
            End Using
            ' A new builder starts the second job, while dbi and the driver are reused. The new
            ' Handle calls replace the earlier actions.
            b = NewBuilder()
            drv.Handle("frmCreateTableFromSql", Sub(f)
                                                    DialogDriver.Ctl(f, "txtSql").Text = "Select * From Sold"
                                                    ' The day-truncation option makes the date column
                                                    ' group by day.
                                                    DialogDriver.Ctl(f, "chkDateTrunc").Checked = True
                                                    DialogDriver.Ctl(f, "btnOK").PerformClick()
                                                End Sub)
            Assert.True(b.SetCreateTableForms(dbi))
            Dim cube2 = tmp.File("cube2.mdb")
            drv.Handle("frmMDABuilder", Sub(f)
                                            Tick(f, "clbDims", "Sold", "Product")
                                            Tick(f, "clbMeasures", "Qty")
                                            DialogDriver.Ctl(f, "txtMDAFile").Text = cube2
                                            DialogDriver.Ctl(f, "btnOK").PerformClick()
                                        End Sub)
            Assert.True(b.CreateMDA(New clsDBAccessInfo With {.IDatabaseType = 1}, newDBI), String.Join(vbLf, boxes.Shown.Concat(drv.Errors)))
            Using cnn = Jet(cube2)
                ' The three times collapse into a single Sold element.
                Assert.Equal({"1|2027/03/01|Base_Element"}, Rows(cnn, "Select * From Sold Order By Sold_ID"))
                ' Bolt's two sales merge into 1 + 4 = 5 even though the Nut sale comes between
                ' them, and Nut gives 2. Measures_ID 1 is present because this job keeps the
                ' measure dimension.
                Assert.Equal({"1|1|1|5", "1|2|1|2"}, Rows(cnn, "Select Sold_ID, Product_ID, Measures_ID, Numbers From Numbers Where Numbers<>0 Order By Product_ID"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ExcelSheetBuildsCubeWithoutMeasureDimension()
        Using tmp As New TempFolder, boxes As New MsgBoxCatcher, drv As New DialogDriver
            ' The workbook is made through the Excel stand-in, as a user's saved sheet.
            Dim book = tmp.File("visits.xlsx")
            ' Excel is driven late-bound through Object, which Option Strict Off allows.
            Dim xl As Object = New Microsoft.Office.Interop.Excel.Application()
            Dim wb As Object = xl.Workbooks.Add
            Dim ws As Object = wb.Worksheets(1)
            ws.Name = "Visits"
            ' Visits per cell: Ash Jan is 3 + 2 = 5, Ash Feb is 4 and Elm Jan is 5. Elm Feb has no
            ' row.
            Dim cells = {({"Site", "Town", "Month", "Visits"}), ({"Ash", "Leeds", "Jan", 3}), ({"Ash", "Leeds", "Feb", 4}),
                         ({"Elm", "York", "Jan", 5}), ({"Ash", "Leeds", "Jan", 2})}
            For r = 0 To cells.Length - 1
                For c = 0 To 3
                    ws.Cells(r + 1, c + 1).Value = cells(r)(c)
                Next
            Next
            ' The workbook is saved before Quit ends the Excel process.
            wb.SaveAs(book)
            xl.Quit()

            Dim b = NewBuilder()
            Dim dbi As New clsDBAccessInfo With {.IDatabaseType = 3, .strExcelFile = book}
            Assert.True(b.SetCreateTableForms(dbi))
            ' For a workbook with no stored query, the builder writes a default query on the first
            ' sheet and opens no SQL dialog.
            Assert.Equal("SELECT * FROM [Visits$]", dbi.strDefQuery)
            ' The header row gives the column names, which leaves four data rows.
            Assert.Equal(4, b.DataTbl.Rows.Count)

            ' One measure with no measure dimension: Month becomes the cell dimension. The forced
            ' attribute option asks per dimension; Town is picked for Site, nothing for Month.
            Dim cube = tmp.File("visits.mdb")
            drv.Handle("frmMDABuilder", Sub(f)
                                            Tick(f, "clbDims", "Site", "Month")
                                            Tick(f, "clbMeasures", "Visits")
                                            ' With chkNoMeasureDim, Month becomes the cell
                                            ' dimension, as the comment above says.
                                            DialogDriver.Ctl(f, "chkNoMeasureDim").Checked = True
                                            DialogDriver.Ctl(f, "rbForceAttributes").Checked = True
                                            DialogDriver.Ctl(f, "txtMDAFile").Text = cube
                                            DialogDriver.Ctl(f, "btnOK").PerformClick()
                                        End Sub)
            Dim asked As New List(Of String)
            drv.Handle("frmMDA_AttributesForDims", Sub(f)
                                                       asked.Add(f.Text)
                                                       ' The attribute dialog appears once per dimension.
                                                       ' Only the first one, for Site, gets Town ticked;
                                                       ' the rest are confirmed empty.
                                                       If asked.Count = 1 Then Tick(f, "clbAttr", "Town")
                                                       DialogDriver.Ctl(f, "btnOK").PerformClick()
                                                   End Sub)
            ' Type 1 is passed here, so the cube is written as an Access file even though the
            ' source is a workbook.
            Assert.True(b.CreateMDA(New clsDBAccessInfo With {.IDatabaseType = 1}, New clsDBAccessInfo), String.Join(vbLf, boxes.Shown.Concat(drv.Errors)))
            Assert.Equal({"Attributes for the Site Dimension", "Attributes for the Month Dimension"}, asked)

            Using cnn = Jet(cube)
                Assert.Equal({"Site", "Month"}, Rows(cnn, "Select Value From Dimensions"))
                Assert.Equal({"1|Ash|Leeds|Base_Element", "2|Elm|York|Base_Element"}, Rows(cnn, "Select * From Site Order By Site_ID"))
                ' Month elements are numbered alphabetically: Feb 1, Jan 2.
                Assert.Equal({"1|Feb|Base_Element", "2|Jan|Base_Element"}, Rows(cnn, "Select * From Month Order By Month_ID"))
                ' The IDs fit Month_ID + (Site_ID - 1) * 2. Ash Feb is 1, Ash Jan is 2 and Elm Jan
                ' is 4, and ID 3 (Elm Feb) has no data.
                Assert.Equal({"1|1|1|4", "2|1|2|5", "4|2|2|5"}, Rows(cnn, "Select Numbers_ID, Site_ID, Month_ID, Numbers From Numbers Order By Numbers_ID"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LimitedVersionRefusesLargeTables()
        Using boxes As New MsgBoxCatcher
            Dim b = NewBuilder()
            ' The table gets three rows against a limit of two. CreateMDA refuses it before
            ' showing any dialog, so no driver is needed.
            b.bLimitedVersion = True
            b.NLimitedVersionRecs = 2
            b.DataTbl = New DataTable
            b.DataTbl.Columns.Add("A")
            For i = 1 To 3
                b.DataTbl.Rows.Add("x")
            Next
            Assert.False(b.CreateMDA(New clsDBAccessInfo, New clsDBAccessInfo))
            Assert.Contains(boxes.Shown, Function(s) s.StartsWith("Limited Version Table Size Exceeded"))
        End Using
    End Sub
End Class
