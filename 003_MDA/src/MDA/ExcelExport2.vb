' Pushes tabular string data into a new Excel workbook through late-bound COM automation and
' leaves Excel open for the user. Both export methods follow the same path: start Excel, add a
' one-sheet workbook, write a bold header row at A1 and the data block from A2, autofit the used
' columns, name the sheet, then show Excel. The three object fields are shared state that each
' export fills and QuitAndRelease empties in its Finally block, so exports must not overlap.
Namespace MDA
Public Class ExcelExport2

    Dim OExcelRefs, OBookRefs, OSheetRefs As Object

    Sub OutputExcel(ByVal strHTit As String, ByVal NCol As Integer, _
      ByVal NRows As Integer, ByVal ColTits() As String, _
      ByVal vData(,) As String)
        Dim i As Integer
        Try
            Cursor.Current = Cursors.WaitCursor
            OExcelRefs = CreateObject("Excel.Application")
            OExcelRefs.SheetsInNewWorkbook = 1
            OBookRefs = OExcelRefs.Workbooks.Add()
            OSheetRefs = OBookRefs.Worksheets(1)
            OSheetRefs.Rows(1).RowHeight = OSheetRefs.Rows(1).RowHeight * 2

            OSheetRefs.rows(1).font.bold = True
            ' ColTits must hold at least NCol entries and vData at least NRows by NCol; a
            ' two-dimensional array assigned to a resized range fills it row by row, so vData(0,
            ' 0) lands in A2.
            OSheetRefs.Range("A1").Resize(1, NCol).Value = ColTits
            OSheetRefs.Range("A2").Resize(NRows, NCol).Value = vData

            'Change the Column Widths
            For Each Col In OSheetRefs.columns
                i = i + 1
                Col.EntireColumn.AutoFit()
                ' i counts columns from 1, so with NCol = 3 columns A to C are autofitted and the
                ' loop exits on the third.
                If i >= NCol Then
                    Exit For
                End If
            Next

            'Change the worksheet name
            OSheetRefs.name = strHTit
            ' Visible is set near the end because QuitAndRelease reads it to tell a finished
            ' export, which it leaves open, from a failed one, which it quits.
            OExcelRefs.Visible = True 'Excel lives here
            Cursor.Current = Cursors.Default

        Catch ex As Exception 'Unable to start Excel  
            Cursor.Current = Cursors.Default
            MsgBox("** An error occurred loading Excel **." & vbCrLf & ex.Message)
        Finally
            QuitAndRelease()
        End Try
    End Sub

    Sub OutputExcel2(ByVal strHTit As String, ByVal Grid As DataGridView, ByVal NCols As Integer, _
       ByVal NRows As Integer)
        Dim vData(,) As String
        Dim ColTits() As String
        Dim ir, ic, i As Integer
        Try
            Cursor.Current = Cursors.WaitCursor
            OExcelRefs = CreateObject("Excel.Application")
            OExcelRefs.SheetsInNewWorkbook = 1
            OBookRefs = OExcelRefs.Workbooks.Add()
            OSheetRefs = OBookRefs.Worksheets(1)
            OSheetRefs.Rows(1).RowHeight = OSheetRefs.Rows(1).RowHeight * 2

            OSheetRefs.rows(1).font.bold = True

            ' The header array has one slot per column; slot 0 stays blank and columns 1 onward
            ' take the grid's header text.
            ReDim ColTits(NCols - 1)

            ColTits(0) = "" 'Blank column

            For ir = 1 To NCols - 1
                ColTits(ir) = Grid.Columns(ir).HeaderText
            Next

            OSheetRefs.Range("A1").Resize(1, NCols).Value = ColTits
            ' NRows and NCols must be no smaller than the grid's row and column counts, since the
            ' copy below walks every grid row and column; a larger grid raises an index error that
            ' the Catch reports.
            ReDim vData(NRows - 1, NCols - 1)

            'Copy Data
            ir = -1
            For Each Row As DataGridViewRow In Grid.Rows
                ir = ir + 1
                ic = -1
                For Each Col As DataGridViewColumn In Grid.Columns
                    ic = ic + 1
                    ' Cells whose value is Nothing stay Nothing in the array and arrive in Excel
                    ' as empty cells; column 0 data is still copied under the blank header.
                    If Grid.Rows(ir).Cells(ic).Value IsNot Nothing Then
                        vData(ir, ic) = Grid.Rows(ir).Cells(ic).Value.ToString
                    End If
                Next
            Next

            OSheetRefs.Range("A2").Resize(NRows, NCols).Value = vData

            'Change the Column Widths
            For Each Col In OSheetRefs.columns
                i = i + 1
                Col.EntireColumn.AutoFit()
                If i >= NCols Then
                    Exit For
                End If
            Next

            'Change the worksheet name
            OSheetRefs.name = strHTit
            OExcelRefs.Visible = True 'Excel lives here
            Cursor.Current = Cursors.Default

        Catch ex As Exception 'Unable to start Excel  
            Cursor.Current = Cursors.Default
            MsgBox("** An error occurred loading Excel **." & vbCrLf & ex.Message)
        Finally
            QuitAndRelease()
        End Try
    End Sub

    ''' <summary>Quits an Excel that was left hidden and releases the sheet, book and application.</summary>
    Private Sub QuitAndRelease()
        ' Any error during cleanup is swallowed so it cannot replace the export's own outcome.
        Try
            ' Computed before any release; a hidden Excel is quit with alerts off so no save
            ' prompt blocks the quit.
            Dim blnQuit As Boolean = OExcelRefs IsNot Nothing AndAlso Not CBool(OExcelRefs.Visible)
            If blnQuit Then
                OExcelRefs.DisplayAlerts = False
                OExcelRefs.Quit()
            End If
            ' Releases child objects before their parent: sheet, then book, then application.
            ReleaseRef(OSheetRefs)
            ReleaseRef(OBookRefs)
            ReleaseRef(OExcelRefs)
            If blnQuit Then
                ' Forcing collection and finalizers frees any remaining COM wrappers so the quit
                ' Excel process can end.
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The reference is taken ByRef so the caller's field is cleared, letting the next export start
    ''' from Nothing; Nothing or non-COM values are only cleared.
    ''' </summary>
    Private Sub ReleaseRef(ByRef o As Object)
        If o IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(o) Then
            System.Runtime.InteropServices.Marshal.ReleaseComObject(o)
        End If
        o = Nothing
    End Sub
End Class
End Namespace
