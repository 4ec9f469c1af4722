' Stands in for the Excel program, which is not to be had here: its interop assembly
' Microsoft.Office.Interop.Excel (early bound: Application, Workbooks.Open, Workbooks(1), Worksheets(1),
' Worksheet.Name, Quit) and the COM class "Excel.Application" that CreateObject makes (late bound).
' Only the members the program calls. It keeps the cell values the code writes (a text that reads as
' a number or a date is taken as one, as Excel does on entry); SaveAs/Save write a real workbook, .xlsx
' or .xls by the file name, and Workbooks.Open reads one, both through NPOI. Formatting is kept but
' only bold rows, row heights, wrapping, right alignment, hyperlinks and the page setup reach the file;
' PrintOut prints the cells as plain text on the default printer, scaled to the page width; AutoFit
' and DisplayAlerts do nothing; Visible = True shows the open workbooks as files in ~/Excel (see Visible).
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports NPOI.SS.UserModel

<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As Workbooks
    Public Property SheetsInNewWorkbook As Integer = 1
    Private mVisible As Boolean

    ''' <summary>Showing Excel shows its open workbooks: each is written as "first sheet
    ''' name.xlsx" into the folder Excel in the user's home (or the one the environment variable
    ''' EXCEL_STANDIN_DIR names), where a user can open it.</summary>
    Public Property Visible As Boolean
        Get
            Return mVisible
        End Get
        Set(ByVal Value As Boolean)
            mVisible = Value
            If Not Value Then Return
            Dim Dir As String = Environment.GetEnvironmentVariable("EXCEL_STANDIN_DIR")
            If String.IsNullOrEmpty(Dir) Then Dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Excel")
            Directory.CreateDirectory(Dir)
            For Each B As Workbook In Workbooks.List
                B.Show(Dir)
            Next
        End Set
    End Property
    Public Property DisplayAlerts As Boolean = True

    Public Sub New()
        Workbooks = New Workbooks(Me)
    End Sub

    ''' <summary>Ends this Excel: its workbooks are closed without saving.</summary>
    Public Sub Quit()
        Workbooks.List.Clear()
    End Sub
End Class

Public Class Workbooks
    Implements IEnumerable

    Private ReadOnly App As Application
    Friend ReadOnly List As New List(Of Workbook)
    Private NBooks As Integer

    Friend Sub New(ByVal App As Application)
        Me.App = App
    End Sub

    ''' <summary>A workbook by number (from 1) or by name.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Workbook
        Get
            If TypeOf Index Is String Then
                For Each B As Workbook In List
                    If String.Equals(B.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return B
                Next
                Throw New COMException("Subscript out of range")
            End If
            Dim I As Integer = CInt(Index)
            If I < 1 OrElse I > List.Count Then Throw New COMException("Subscript out of range")
            Return List(I - 1)
        End Get
    End Property

    ''' <summary>A new workbook with SheetsInNewWorkbook empty sheets (Sheet1, Sheet2 …).</summary>
    Public Function Add() As Workbook
        NBooks += 1
        Dim B As New Workbook(Me, "Book" & NBooks)
        For I As Integer = 1 To Math.Max(1, App.SheetsInNewWorkbook)
            B.SheetList.Add(New Worksheet(B, "Sheet" & I))
        Next
        List.Add(B)
        Return B
    End Function

    ''' <summary>Reads the workbook file (.xls or .xlsx): its sheets and cell values.</summary>
    Public Function Open(ByVal Filename As String) As Workbook
        Dim F As String = Filename
        If Path.DirectorySeparatorChar = "/"c Then F = F.Replace("\"c, "/"c)
        If Not File.Exists(F) Then Throw New COMException("'" & Filename & "' could not be found. Check the spelling of the file name, and verify that the file location is correct.")
        Dim B As New Workbook(Me, Path.GetFileName(F))
        B.FullName = Path.GetFullPath(F)
        Using Fs As New FileStream(F, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim Wb As IWorkbook = WorkbookFactory.Create(Fs)
            For S As Integer = 0 To Wb.NumberOfSheets - 1
                Dim Sh As ISheet = Wb.GetSheetAt(S)
                Dim W As New Worksheet(B, Sh.SheetName)
                For Each Row As IRow In Sh
                    For Each Cell As ICell In Row.Cells
                        Dim V As Object = CellValue(Cell, Cell.CellType)
                        If V IsNot Nothing Then W.CellData((Row.RowNum + 1, Cell.ColumnIndex + 1)) = V
                    Next
                Next
                B.SheetList.Add(W)
            Next
        End Using
        List.Add(B)
        Return B
    End Function

    Private Shared Function CellValue(ByVal Cell As ICell, ByVal T As CellType) As Object
        Select Case T
            Case CellType.Numeric
                ' A time alone (a serial below 1) is a time of 12/30/1899, as Excel hands it out.
                If DateUtil.IsCellDateFormatted(Cell) Then
                    If Cell.NumericCellValue < 1 Then Return Date.FromOADate(Cell.NumericCellValue)
                    Return Cell.DateCellValue
                End If
                Return Cell.NumericCellValue
            Case CellType.String
                Dim S As String = Cell.StringCellValue
                If S = "" Then Return Nothing
                Return S
            Case CellType.Boolean
                Return Cell.BooleanCellValue
            Case CellType.Formula
                Return CellValue(Cell, Cell.CachedFormulaResultType)
            Case CellType.Error
                Return New CellError(Cell.ErrorCellValue)
        End Select
        Return Nothing
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' A copy, so that a workbook can be closed while the loop runs.
        Return New List(Of Workbook)(List).GetEnumerator()
    End Function
End Class

Public Class Workbook
    Private ReadOnly Books As Workbooks
    Friend ReadOnly SheetList As New List(Of Worksheet)
    Friend FullName As String = ""
    Friend Name As String

    Friend Sub New(ByVal Books As Workbooks, ByVal Name As String)
        Me.Books = Books
        Me.Name = Name
    End Sub

    ''' <summary>Worksheets(n) or Worksheets("name") is one sheet; Worksheets alone all of them.</summary>
    Public ReadOnly Property Worksheets(Optional ByVal Index As Object = Nothing) As Object
        Get
            Dim All As New Sheets(Me)
            If Index Is Nothing Then Return All
            Return All(Index)
        End Get
    End Property

    ''' <summary>Writes the workbook to the file: .xlsx (added to a name without an extension, as
    ''' Excel does) as Office Open XML, any other name as .xls.</summary>
    Public Sub SaveAs(ByVal Filename As Object)
        Dim F As String = CStr(Filename)
        If Path.DirectorySeparatorChar = "/"c Then F = F.Replace("\"c, "/"c)
        If Path.GetExtension(F) = "" Then F &= ".xlsx"
        WriteFile(F)
        FullName = Path.GetFullPath(F)
        Name = Path.GetFileName(F)
    End Sub

    ''' <summary>Writes the workbook to its file; a new one goes to the Documents folder under its name.</summary>
    Public Sub Save()
        If FullName = "" Then
            SaveAs(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), Name & ".xlsx"))
        Else
            WriteFile(FullName)
        End If
    End Sub

    ''' <summary>Closes the workbook, saving it first when SaveChanges is True.</summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
        Books.List.Remove(Me)
    End Sub

    Friend Sub Show(ByVal Dir As String)
        WriteFile(Path.Combine(Dir, SheetList(0).Name & ".xlsx"))
    End Sub

    Private Sub WriteFile(ByVal F As String)
        Dim Wb As IWorkbook
        If F.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase) Then
            Wb = New NPOI.XSSF.UserModel.XSSFWorkbook()
        Else
            Wb = New NPOI.HSSF.UserModel.HSSFWorkbook()
        End If
        Dim Styles As New Dictionary(Of String, ICellStyle)
        For Each W As Worksheet In SheetList
            W.WriteTo(Wb, Styles)
        Next
        Using Fs As New FileStream(F, FileMode.Create, FileAccess.Write)
            Wb.Write(Fs)
        End Using
    End Sub
End Class

Public Class Sheets

    Private ReadOnly Book As Workbook

    Friend Sub New(ByVal Book As Workbook)
        Me.Book = Book
    End Sub

    ''' <summary>A sheet by number (from 1) or by name.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Object
        Get
            If TypeOf Index Is String Then
                For Each W As Worksheet In Book.SheetList
                    If String.Equals(W.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return W
                Next
                Throw New COMException("Subscript out of range")
            End If
            Dim I As Integer = CInt(Index)
            If I < 1 OrElse I > Book.SheetList.Count Then Throw New COMException("Subscript out of range")
            Return Book.SheetList(I - 1)
        End Get
    End Property
End Class

''' <summary>An error value in a cell (#N/A where an array was smaller than the range it filled).</summary>
Friend Class CellError
    Public ReadOnly Code As Byte

    Public Sub New(ByVal Code As Byte)
        Me.Code = Code
    End Sub
End Class

Public Class Worksheet
    Friend Const MaxRows As Integer = 1048576
    Friend Const MaxCols As Integer = 16384
    Friend Const DefaultRowHeight As Double = 15

    Private ReadOnly Book As Workbook
    Private mName As String
    Friend ReadOnly CellData As New Dictionary(Of (Integer, Integer), Object)
    Friend ReadOnly RowHeights As New Dictionary(Of Integer, Double)
    Friend ReadOnly RowBold As New Dictionary(Of Integer, Boolean)
    Friend ReadOnly RowWrap As New Dictionary(Of Integer, Boolean)
    Friend ReadOnly ColAlign As New Dictionary(Of Integer, Integer)
    Friend ReadOnly Links As New Dictionary(Of (Integer, Integer), String)
    Public ReadOnly Property Hyperlinks As Hyperlinks
    Public ReadOnly Property PageSetup As New PageSetup

    Friend Sub New(ByVal Book As Workbook, ByVal Name As String)
        Me.Book = Book
        mName = Name
        Hyperlinks = New Hyperlinks(Me)
    End Sub

    ''' <summary>The sheet's name; Excel refuses an empty name, one over 31 characters, one with any of
    ''' : \ / ? * [ ] and one another sheet of the workbook has.</summary>
    Public Property Name As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            If String.IsNullOrEmpty(value) OrElse value.Length > 31 OrElse value.IndexOfAny(":\/?*[]".ToCharArray()) >= 0 Then
                Throw New COMException("You typed an invalid name for a sheet or chart.")
            End If
            For Each W As Worksheet In Book.SheetList
                If W IsNot Me AndAlso String.Equals(W.Name, value, StringComparison.OrdinalIgnoreCase) Then
                    Throw New COMException("That name is already taken. Try a different one.")
                End If
            Next
            mName = value
        End Set
    End Property

    ''' <summary>Cells(row, column) is one cell; Cells alone is the whole sheet.</summary>
    Public ReadOnly Property Cells(Optional ByVal RowIndex As Object = Nothing, Optional ByVal ColumnIndex As Object = Nothing) As Range
        Get
            Dim All As New Range(Me, 1, 1, MaxRows, MaxCols)
            If RowIndex Is Nothing Then Return All
            Return All(RowIndex, ColumnIndex)
        End Get
    End Property

    ''' <summary>Range("A1"), Range("A1:C3"), Range(cell1, cell2).</summary>
    Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
        Get
            Dim R1 As Range = ToRange(Cell1)
            If Cell2 Is Nothing Then Return R1
            Dim R2 As Range = ToRange(Cell2)
            Return New Range(Me, Math.Min(R1.Row1, R2.Row1), Math.Min(R1.Col1, R2.Col1), Math.Max(R1.Row2, R2.Row2), Math.Max(R1.Col2, R2.Col2))
        End Get
    End Property

    ''' <summary>Rows(n) is row n; Rows alone all rows.</summary>
    Public ReadOnly Property Rows(Optional ByVal RowIndex As Object = Nothing) As Range
        Get
            Dim All As New Range(Me, 1, 1, MaxRows, MaxCols, RangeKind.Rows)
            If RowIndex Is Nothing Then Return All
            Return All(RowIndex)
        End Get
    End Property

    ''' <summary>Columns(n) (or Columns("B")) is column n; Columns alone all columns.</summary>
    Public ReadOnly Property Columns(Optional ByVal ColumnIndex As Object = Nothing) As Range
        Get
            Dim All As New Range(Me, 1, 1, MaxRows, MaxCols, RangeKind.Columns)
            If ColumnIndex Is Nothing Then Return All
            Return All(ColumnIndex)
        End Get
    End Property

    ''' <summary>Prints the sheet on the default printer as plain text: the page setup's centre header on
    ''' every page, then one line per row with each column padded to its widest value, in a font small
    ''' enough for the widest line to fit the page; landscape when PageSetup.Orientation is 2.</summary>
    Public Sub PrintOut()
        Dim Lines As New List(Of String)
        If CellData.Count > 0 Then
            Dim NR As Integer = CellData.Keys.Max(Function(K) K.Item1), NC As Integer = CellData.Keys.Max(Function(K) K.Item2)
            Dim Wid(NC) As Integer
            For Each KV As KeyValuePair(Of (Integer, Integer), Object) In CellData
                Wid(KV.Key.Item2) = Math.Max(Wid(KV.Key.Item2), PrintText(KV.Value).Length)
            Next
            For R As Integer = 1 To NR
                Dim S As New System.Text.StringBuilder
                For C As Integer = 1 To NC
                    Dim V As Object = Nothing
                    CellData.TryGetValue((R, C), V)
                    S.Append(PrintText(V).PadRight(Wid(C) + 2))
                Next
                Lines.Add(S.ToString.TrimEnd())
            Next
        End If
        Dim Fnt As System.Drawing.Font = Nothing
        Dim Line As Integer = 0
        Using PD As New System.Drawing.Printing.PrintDocument
            PD.DocumentName = If(PageSetup.CenterHeader <> "", PageSetup.CenterHeader, mName)
            PD.DefaultPageSettings.Landscape = (PageSetup.Orientation = 2)
            AddHandler PD.PrintPage,
                Sub(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
                    ' Mono's printer graphics draw in points, not in the hundredths of an inch
                    ' that the page's bounds and the measured text are given in.
                    If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.ScaleTransform(0.72F, 0.72F)
                    If Fnt Is Nothing Then
                        Fnt = New System.Drawing.Font("Courier New", 9)
                        Dim Widest As Single = Lines.Select(Function(L) e.Graphics.MeasureString(L, Fnt).Width).DefaultIfEmpty(0).Max()
                        If Widest > e.MarginBounds.Width Then Fnt = New System.Drawing.Font("Courier New", 9 * e.MarginBounds.Width / Widest)
                    End If
                    Dim H As Single = Fnt.GetHeight(e.Graphics), Y As Single = e.MarginBounds.Top
                    If PageSetup.CenterHeader <> "" Then
                        Dim W As Single = e.Graphics.MeasureString(PageSetup.CenterHeader, Fnt).Width
                        e.Graphics.DrawString(PageSetup.CenterHeader, Fnt, System.Drawing.Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - W) / 2, Y)
                        Y += 2 * H
                    End If
                    Do While Line < Lines.Count AndAlso Y + H <= e.MarginBounds.Bottom
                        e.Graphics.DrawString(Lines(Line), Fnt, System.Drawing.Brushes.Black, e.MarginBounds.Left, Y)
                        Y += H
                        Line += 1
                    Loop
                    e.HasMorePages = Line < Lines.Count
                End Sub
            PD.Print()
        End Using
    End Sub

    Private Shared Function PrintText(ByVal V As Object) As String
        If V Is Nothing Then Return ""
        If TypeOf V Is CellError Then Return "#N/A"
        If TypeOf V Is Date Then
            ' A time alone is a time of 12/30/1899 (as Excel keeps it), a date alone one at midnight.
            Dim D As Date = CDate(V)
            If D.Date = New Date(1899, 12, 30) Then Return D.ToShortTimeString()
            If D.TimeOfDay = TimeSpan.Zero Then Return D.ToShortDateString()
        End If
        Return Convert.ToString(V, CultureInfo.CurrentCulture)
    End Function

    Private Function ToRange(ByVal Cell As Object) As Range
        If TypeOf Cell Is Range Then Return CType(Cell, Range)
        Dim Parts() As String = CStr(Cell).Replace("$", "").Split(":"c)
        Dim A As (Integer, Integer) = ParseAddress(Parts(0))
        Dim B As (Integer, Integer) = If(Parts.Length > 1, ParseAddress(Parts(1)), A)
        Return New Range(Me, Math.Min(A.Item1, B.Item1), Math.Min(A.Item2, B.Item2), Math.Max(A.Item1, B.Item1), Math.Max(A.Item2, B.Item2))
    End Function

    Private Shared Function ParseAddress(ByVal S As String) As (Integer, Integer)
        Dim M As Match = Regex.Match(S.Trim(), "^([A-Za-z]{1,3})([0-9]+)$")
        If Not M.Success Then Throw New COMException("Method 'Range' of object '_Worksheet' failed")
        Return (CInt(M.Groups(2).Value), ColumnNumber(M.Groups(1).Value))
    End Function

    Friend Shared Function ColumnNumber(ByVal Letters As String) As Integer
        Dim N As Integer = 0
        For Each C As Char In Letters.ToUpperInvariant()
            N = N * 26 + (AscW(C) - AscW("A"c) + 1)
        Next
        Return N
    End Function

    Friend Sub WriteTo(ByVal Wb As IWorkbook, ByVal Styles As Dictionary(Of String, ICellStyle))
        Dim Sh As ISheet = Wb.CreateSheet(mName)
        Dim RowNums As New SortedSet(Of Integer)
        For Each K As (Integer, Integer) In CellData.Keys
            RowNums.Add(K.Item1)
        Next
        For Each R As Integer In RowHeights.Keys
            RowNums.Add(R)
        Next
        For Each R As Integer In RowNums
            Dim Row As IRow = Sh.CreateRow(R - 1)
            If RowHeights.ContainsKey(R) Then Row.HeightInPoints = CSng(RowHeights(R))
        Next
        For Each Kv As KeyValuePair(Of (Integer, Integer), Object) In CellData
            Dim R As Integer = Kv.Key.Item1, C As Integer = Kv.Key.Item2
            Dim Cell As ICell = Sh.GetRow(R - 1).CreateCell(C - 1)
            Dim V As Object = Kv.Value
            Dim Fmt As String = ""
            If TypeOf V Is CellError Then
                Cell.SetCellErrorValue(CType(V, CellError).Code)
            ElseIf TypeOf V Is Date Then
                Dim D As Date = CDate(V)
                If D.Date = New Date(1899, 12, 30) Then
                    Cell.SetCellValue(D.TimeOfDay.TotalDays)
                    Fmt = "h:mm AM/PM"
                Else
                    Cell.SetCellValue(D)
                    Fmt = If(D.TimeOfDay = TimeSpan.Zero, "m/d/yyyy", "m/d/yyyy h:mm")
                End If
            ElseIf TypeOf V Is Boolean Then
                Cell.SetCellValue(CBool(V))
            ElseIf TypeOf V Is String Then
                Cell.SetCellValue(CStr(V))
            Else
                Cell.SetCellValue(Convert.ToDouble(V, CultureInfo.InvariantCulture))
            End If
            Dim Bold As Boolean = RowBold.ContainsKey(R) AndAlso RowBold(R)
            Dim Wrap As Boolean = RowWrap.ContainsKey(R) AndAlso RowWrap(R)
            Dim Right As Boolean = ColAlign.ContainsKey(C) AndAlso ColAlign(C) = -4152
            If Bold Or Wrap Or Right Or Fmt <> "" Then Cell.CellStyle = GetStyle(Wb, Styles, Bold, Wrap, Right, Fmt)
            If Links.ContainsKey(Kv.Key) Then
                Dim Link As IHyperlink = Wb.GetCreationHelper().CreateHyperlink(HyperlinkType.Url)
                Link.Address = Links(Kv.Key)
                Cell.Hyperlink = Link
            End If
        Next
        Sh.PrintSetup.Landscape = (PageSetup.Orientation = 2)
        If PageSetup.CenterHeader <> "" Then Sh.Header.Center = PageSetup.CenterHeader
    End Sub

    Private Shared Function GetStyle(ByVal Wb As IWorkbook, ByVal Styles As Dictionary(Of String, ICellStyle), ByVal Bold As Boolean, ByVal Wrap As Boolean, ByVal Right As Boolean, ByVal Fmt As String) As ICellStyle
        Dim Key As String = Bold & "|" & Wrap & "|" & Right & "|" & Fmt
        Dim St As ICellStyle = Nothing
        If Styles.TryGetValue(Key, St) Then Return St
        St = Wb.CreateCellStyle()
        If Bold Then
            Dim Fnt As IFont = Wb.CreateFont()
            Fnt.IsBold = True
            St.SetFont(Fnt)
        End If
        St.WrapText = Wrap
        If Right Then St.Alignment = HorizontalAlignment.Right
        If Fmt <> "" Then St.DataFormat = Wb.CreateDataFormat().GetFormat(Fmt)
        Styles(Key) = St
        Return St
    End Function
End Class

Friend Enum RangeKind
    Cells = 0
    Rows = 1
    Columns = 2
End Enum

''' <summary>A block of cells Row1..Row2 x Col1..Col2 (from 1); Kind tells how it is indexed and
''' walked: by cells, by rows (Rows) or by columns (Columns, EntireColumn).</summary>
Public Class Range
    Implements IEnumerable

    Private ReadOnly Sheet As Worksheet
    Friend ReadOnly Row1, Col1, Row2, Col2 As Integer
    Private ReadOnly Kind As RangeKind

    Friend Sub New(ByVal Sheet As Worksheet, ByVal Row1 As Integer, ByVal Col1 As Integer, ByVal Row2 As Integer, ByVal Col2 As Integer, Optional ByVal Kind As RangeKind = RangeKind.Cells)
        Me.Sheet = Sheet
        Me.Row1 = Row1 : Me.Col1 = Col1 : Me.Row2 = Row2 : Me.Col2 = Col2
        Me.Kind = Kind
    End Sub

    ''' <summary>Item(row, column) relative to the top left cell; in a Rows or Columns range one index
    ''' is a whole row or column.</summary>
    Default Public ReadOnly Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Range
        Get
            If ColumnIndex Is Nothing Then
                If Kind = RangeKind.Rows Then
                    Dim R As Integer = Row1 + CInt(RowIndex) - 1
                    Return New Range(Sheet, R, Col1, R, Col2, RangeKind.Rows)
                ElseIf Kind = RangeKind.Columns Then
                    Dim C As Integer
                    If TypeOf RowIndex Is String Then C = Worksheet.ColumnNumber(CStr(RowIndex)) Else C = Col1 + CInt(RowIndex) - 1
                    Return New Range(Sheet, Row1, C, Row2, C, RangeKind.Columns)
                End If
                ' One number counts cells across the rows of the range.
                Dim N As Integer = CInt(RowIndex) - 1
                Dim W As Integer = Col2 - Col1 + 1
                Return New Range(Sheet, Row1 + N \ W, Col1 + N Mod W, Row1 + N \ W, Col1 + N Mod W)
            End If
            Dim RR As Integer = Row1 + CInt(RowIndex) - 1
            Dim CC As Integer
            If TypeOf ColumnIndex Is String Then CC = Worksheet.ColumnNumber(CStr(ColumnIndex)) Else CC = Col1 + CInt(ColumnIndex) - 1
            Return New Range(Sheet, RR, CC, RR, CC)
        End Get
    End Property

    ''' <summary>The block of RowSize x ColumnSize cells from the top left cell.</summary>
    Public Function Resize(ByVal RowSize As Integer, ByVal ColumnSize As Integer) As Range
        Dim NR As Integer = RowSize
        Dim NC As Integer = ColumnSize
        If NR < 1 OrElse NC < 1 Then Throw New COMException("Application-defined or object-defined error")
        Return New Range(Sheet, Row1, Col1, Row1 + NR - 1, Col1 + NC - 1)
    End Function

    Public ReadOnly Property EntireColumn As Range
        Get
            Return New Range(Sheet, 1, Col1, Worksheet.MaxRows, Col2, RangeKind.Columns)
        End Get
    End Property

    ''' <summary>One cell's value (Nothing when empty); for a block, an array (1 To rows, 1 To
    ''' columns). Setting a scalar fills every cell; setting an array fills the block from it, a
    ''' one-dimensional array being a row, with #N/A where the array is too small.</summary>
    Public Property Value As Object
        Get
            If Row1 = Row2 AndAlso Col1 = Col2 Then Return GetCell(Row1, Col1)
            Dim A As Array = Array.CreateInstance(GetType(Object), New Integer() {Row2 - Row1 + 1, Col2 - Col1 + 1}, New Integer() {1, 1})
            For R As Integer = Row1 To Row2
                For C As Integer = Col1 To Col2
                    A.SetValue(GetCell(R, C), R - Row1 + 1, C - Col1 + 1)
                Next
            Next
            Return A
        End Get
        Set(ByVal V As Object)
            If TypeOf V Is Array Then
                Dim A As Array = CType(V, Array)
                For R As Integer = Row1 To Row2
                    For C As Integer = Col1 To Col2
                        Dim I As Integer = R - Row1, J As Integer = C - Col1
                        If A.Rank = 1 Then
                            If J < A.Length Then SetCell(R, C, A.GetValue(A.GetLowerBound(0) + J)) Else SetCell(R, C, New CellError(FormulaError.NA.Code))
                        ElseIf I < A.GetLength(0) AndAlso J < A.GetLength(1) Then
                            SetCell(R, C, A.GetValue(A.GetLowerBound(0) + I, A.GetLowerBound(1) + J))
                        Else
                            SetCell(R, C, New CellError(FormulaError.NA.Code))
                        End If
                    Next
                Next
            Else
                For R As Integer = Row1 To Row2
                    For C As Integer = Col1 To Col2
                        SetCell(R, C, V)
                    Next
                Next
            End If
        End Set
    End Property

    Private Function GetCell(ByVal R As Integer, ByVal C As Integer) As Object
        Dim V As Object = Nothing
        If Not Sheet.CellData.TryGetValue((R, C), V) Then Return Nothing
        ' Excel hands an error cell back as the error's number (CVErr), #N/A being 2042.
        If TypeOf V Is CellError Then Return -2146826288 + CType(V, CellError).Code
        Return V
    End Function

    Private Sub SetCell(ByVal R As Integer, ByVal C As Integer, ByVal V As Object)
        V = Entered(V)
        If V Is Nothing Then
            Sheet.CellData.Remove((R, C))
        Else
            Sheet.CellData((R, C)) = V
        End If
    End Sub

    Private Shared ReadOnly DateLike As New Regex("^(\d{1,4}[/-]\d{1,2}([/-]\d{1,4})?(\s+\d{1,2}:\d\d(:\d\d)?(\s*[AaPp][Mm])?)?|\d{1,2}:\d\d(:\d\d)?(\s*[AaPp][Mm])?)$")

    ''' <summary>A value as Excel keeps it: a text is taken as a number or a date/time where it reads
    ''' as one (as typed in), a leading apostrophe keeps it text; an empty text or Nothing clears.</summary>
    Private Shared Function Entered(ByVal V As Object) As Object
        If V Is Nothing OrElse TypeOf V Is DBNull Then Return Nothing
        If TypeOf V Is CellError OrElse TypeOf V Is Boolean OrElse TypeOf V Is Date Then Return V
        If TypeOf V Is Char Then V = CStr(V)
        If TypeOf V Is String Then
            Dim S As String = CStr(V)
            If S = "" Then Return Nothing
            If S.StartsWith("'") Then Return S.Substring(1)
            Dim D As Double
            If Double.TryParse(S.Trim(), NumberStyles.Currency Or NumberStyles.AllowExponent, CultureInfo.CurrentCulture, D) Then Return D
            Dim T As Date
            If DateLike.IsMatch(S.Trim()) AndAlso Date.TryParse(S.Trim(), CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault, T) Then
                If T.Date = Date.MinValue.Date Then Return New Date(1899, 12, 30).Add(T.TimeOfDay)
                Return T
            End If
            Return S
        End If
        If TypeOf V Is Decimal OrElse TypeOf V Is Single OrElse TypeOf V Is Double OrElse TypeOf V Is Integer OrElse TypeOf V Is Long OrElse TypeOf V Is Short OrElse TypeOf V Is Byte Then
            Return Convert.ToDouble(V, CultureInfo.InvariantCulture)
        End If
        Return V.ToString()
    End Function

    ''' <summary>The font of the range; its Bold is kept per row.</summary>
    Public ReadOnly Property Font As Font
        Get
            Return New Font(Sheet, Row1, Row2)
        End Get
    End Property

    Public Property RowHeight As Object
        Get
            Dim H As Double
            If Sheet.RowHeights.TryGetValue(Row1, H) Then Return H
            Return Worksheet.DefaultRowHeight
        End Get
        Set(ByVal V As Object)
            For R As Integer = Row1 To Math.Min(Row2, Row1 + 65535)
                Sheet.RowHeights(R) = CDbl(V)
            Next
        End Set
    End Property

    Public Property WrapText As Object
        Get
            Dim W As Boolean = False
            Sheet.RowWrap.TryGetValue(Row1, W)
            Return W
        End Get
        Set(ByVal V As Object)
            For R As Integer = Row1 To Math.Min(Row2, Row1 + 65535)
                Sheet.RowWrap(R) = CBool(V)
            Next
        End Set
    End Property

    ''' <summary>Kept per column (-4152 is right, -4131 left, 1 general).</summary>
    Public Property HorizontalAlignment As Object
        Get
            Dim A As Integer
            If Sheet.ColAlign.TryGetValue(Col1, A) Then Return A
            Return 1
        End Get
        Set(ByVal V As Object)
            For C As Integer = Col1 To Col2
                Sheet.ColAlign(C) = CInt(V)
            Next
        End Set
    End Property

    ''' <summary>Column widths are not kept by the stand-in.</summary>
    Public Function AutoFit() As Object
        Return True
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Parts().GetEnumerator()
    End Function

    Private Iterator Function Parts() As IEnumerable(Of Range)
        If Kind = RangeKind.Columns Then
            For C As Integer = Col1 To Col2
                Yield New Range(Sheet, Row1, C, Row2, C, RangeKind.Columns)
            Next
        ElseIf Kind = RangeKind.Rows Then
            For R As Integer = Row1 To Row2
                Yield New Range(Sheet, R, Col1, R, Col2, RangeKind.Rows)
            Next
        Else
            For R As Integer = Row1 To Row2
                For C As Integer = Col1 To Col2
                    Yield New Range(Sheet, R, C, R, C)
                Next
            Next
        End If
    End Function
End Class

Public Class Font
    Private ReadOnly Sheet As Worksheet
    Private ReadOnly Row1, Row2 As Integer

    Friend Sub New(ByVal Sheet As Worksheet, ByVal Row1 As Integer, ByVal Row2 As Integer)
        Me.Sheet = Sheet
        Me.Row1 = Row1
        Me.Row2 = Row2
    End Sub

    Public Property Bold As Object
        Get
            Dim B As Boolean = False
            Sheet.RowBold.TryGetValue(Row1, B)
            Return B
        End Get
        Set(ByVal V As Object)
            For R As Integer = Row1 To Math.Min(Row2, Row1 + 65535)
                Sheet.RowBold(R) = CBool(V)
            Next
        End Set
    End Property
End Class

Public Class Hyperlinks
    Private ReadOnly Sheet As Worksheet

    Friend Sub New(ByVal Sheet As Worksheet)
        Me.Sheet = Sheet
    End Sub

    ''' <summary>Links the anchor cell to the address; the cell shows TextToDisplay (else the address).</summary>
    Public Sub Add(ByVal Anchor As Object, ByVal Address As String, Optional ByVal SubAddress As Object = Nothing, Optional ByVal ScreenTip As Object = Nothing, Optional ByVal TextToDisplay As Object = Nothing)
        Dim Cell As Range = CType(Anchor, Range)
        Dim Shown As Object = If(TextToDisplay Is Nothing OrElse TypeOf TextToDisplay Is System.Reflection.Missing, CObj(Address), TextToDisplay)
        Sheet.CellData((Cell.Row1, Cell.Col1)) = CStr(Shown)
        Sheet.Links((Cell.Row1, Cell.Col1)) = Address
    End Sub
End Class

Public Class PageSetup
    ''' <summary>1 portrait, 2 landscape.</summary>
    Public Property Orientation As Integer = 1
    Public Property CenterHeader As String = ""
End Class
