' Exports the selected list to an Excel workbook or to a text or HTML file, and also handles the
' refs tab and emails a copy of the Access database. Both exports first call GetData, which fills
' the shared arrays ColNamesSel and CVals and their counts. They then stop if the shared flag
' blnEECancel is set. Text output branches on ITextOutputType: type 1 computes column widths, type
' 2 strips commas, and type 4 builds an HTML table with map links. PutOutTextList gets a file name
' from GetTextOutFileName, then calls OutputText. Ref deletion sets the changed flags for refs,
' games and assignments before rebuilding the item tables.
Option Explicit On

Imports GenSubs

Imports System.Math
Imports OleDb

Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

Imports adoSub.clsGlobals

Imports Microsoft.VisualBasic.Compatibility.VB6


Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a one-sheet workbook through late-bound COM automation, with headers in row 1 and
    ''' data from A2 down. Any non-empty cell in the GameSiteAddress column becomes a Google Maps
    ''' hyperlink. Excel failures show their own message, and the outer handler catches failures
    ''' from GetData.
    ''' </summary>
    Public Sub OutputExcel(elist As Subject)
        Dim strListName As String = elist.ToString()
        Dim strGoogleLoc As String
        Dim strGameSiteAddress As String
        Dim NRow As Integer
        Dim NCol As Integer
        Dim SrcAddr As String = ""
        Dim bHomeSrc As Boolean
        Try
            frmAll2.Show()

            GetData(elist, "Excel")
            ' GetData may set blnEECancel, and in that case no workbook is created.
            If blnEECancel Then Exit Sub

            Try
                Cursor.Current = Cursors.WaitCursor

                OExcelList = CreateObject("Excel.Application")
                OExcelList.SheetsInNewWorkbook = 1
                OBookList = OExcelList.Workbooks.Add
                OSheetList = OBookList.Worksheets(1)

                ' Doubles the height of row 1 and makes it bold so the header row stands apart
                ' from the data.
                OSheetList.Rows(1).RowHeight = OSheetList.Rows(1).RowHeight * 2
                OSheetList.Rows(1).font.bold = True

                ' Each Resize area is written in a single assignment instead of cell by cell; the
                ' header block is one row high and NEESel columns wide.
                OSheetList.Range("A1").Resize(1, NEESel).Value = CopyArray(ColNamesSel)
                OSheetList.Range("A2").Resize(NRowsList + 1, NEESel).Value = CopyArray(CVals)

                ' NCol is zero-based in ColNamesSel, but Excel columns are one-based, hence NCol +
                ' 1. Rows start at 2 because row 1 holds the headers.
                For NCol = 0 To NEESel - 1
                    If ColNamesSel(NCol) = "GameSiteAddress" Then
                        For NRow = 2 To NRowsList + 1
                            Try
                                ' A blank cell has no value, so this call fails; the empty Catch
                                ' skips that cell and the loop goes on to the next row.
                                strGameSiteAddress = OSheetList.cells(NRow, NCol + 1).Value.ToString
                                If strGameSiteAddress.Length > 0 Then

                                    ' Asked on every row. When bHomeSrc comes back True the link
                                    ' gives directions from SrcAddr, otherwise it is a plain map
                                    ' search for the address.
                                    GetSrcDest(bHomeSrc, SrcAddr, R, T)
                                    If bHomeSrc Then
                                        strGoogleLoc = "https://maps.google.com/maps?saddr=" & SrcAddr & "&daddr=" & strGameSiteAddress
                                    Else
                                        strGoogleLoc = "https://maps.google.com?q=" & strGameSiteAddress
                                    End If
                                    ' The display text passed is the address itself, so the cell
                                    ' still shows the same text after it becomes a link.
                                    OSheetList.hyperlinks.add(OSheetList.cells(NRow, NCol + 1),
                                            strGoogleLoc, , , strGameSiteAddress)
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                Next
                SetExcelAutoFit(NEESel, OSheetList)

                ' Excel rejects some sheet names, such as those over 31 characters or with
                ' characters like /. That error goes to the Excel handler below, and the workbook
                ' is never made visible.
                OSheetList.name = strListName
                ' Excel is shown only after all data, links and column widths are in place.
                OExcelList.Visible = True

                Cursor.Current = Cursors.Default
            Catch Excep As Exception
                Cursor.Current = Cursors.Default
                MsgBox("** An error occurred loading Excel **." & vbCrLf & Excep.Message)
            Finally
            End Try

        Catch Excep As Exception
            MessageBox.Show(Excep.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the shared file name and exports only if the user confirms a name. Passing True makes
    ''' OutputText show the row-count summary.
    ''' </summary>
    Public Sub PutOutTextList(elist As Subject)

        TextOutFileName = ""
        If GetTextOutFileName(TextOutFileName, elist) Then
            OutputText(TextOutFileName, elist, True)
        End If

    End Sub
    ''' <summary>
    ''' Writes a header row, then one line per data row, and WriteTextField formats each cell.
    ''' Returns True only after the file is closed, and False on cancel, a refused replace, or any
    ''' error. When bInform is set, pressing Cancel in the summary sets blnEECancel so a caller can
    ''' stop further exports.
    ''' </summary>
    Public Function OutputText(TextOutFileName As String, elist As Subject, bInform As Boolean) As Boolean
        Dim strListName As String = elist.ToString()
        Dim F1 As IO.StreamWriter = Nothing
        Dim NCol As Integer
        Dim strGoogleLoc As String
        Dim SrcAddr As String = ""
        Dim bHomeSrc As Boolean

        Try
            frmAll2.Show()

            GetData(elist, "Text")
            If blnEECancel Then Return False

            Cursor.Current = Cursors.WaitCursor


            ' Counts are recomputed from CVals itself; GetUpperBound gives the highest index, so
            ' an array dimensioned (5, 3) gives NRowsList 5 and NColsList 3, and the loops below
            ' cover indexes 0 to 4 and 0 to 2.
            NColsList = CVals.GetUpperBound(1)
            NRowsList = CVals.GetUpperBound(0)
            If ITextOutputType = 1 Then SetTextOutputColumnWids(ColNamesSel, CVals)
            Try
                ' The prompt appears only when auto-replace is off. With auto-replace on, the
                ' StreamWriter below simply overwrites the existing file.
                If IO.File.Exists(TextOutFileName) And Not Pref.bExportAutoReplaceFiles Then
                    If AskYesNoCancel("Replace " & TextOutFileName & "?", "Replace Existing File", Pref.bExportInform) Then
                        IO.File.Delete(TextOutFileName)
                    Else
                        Return False
                    End If
                    ' Checked again after the prompt, so a cancel recorded during it stops the
                    ' export before any file is opened.
                    If blnEECancel Then Return False
                End If
                F1 = New IO.StreamWriter(TextOutFileName)
                If ITextOutputType = 4 Then F1.Write("<table>")

                ' The shared flag is on only while the header row is written and is cleared before
                ' the data rows.
                bTextOutputTypeBold = True
                For NCol = 0 To NColsList - 1
                    WriteTextField(F1, ColNamesSel(NCol), NCol < NColsList - 1, NCol)
                Next NCol

                F1.WriteLine()
                bTextOutputTypeBold = False


                For i = 0 To NRowsList - 1
                    For NCol = 0 To NColsList - 1

                        If ITextOutputType = 2 Then
                            ' Changes CVals in place; for example "1,200" is stored back as
                            ' "1200", so the shared array stays altered after the export.
                            If CVals(i, NCol) IsNot Nothing Then CVals(i, NCol) = CVals(i, NCol).Replace(",", "")
                        ElseIf ITextOutputType = 4 Then
                            ' Replaces each address with an anchor that opens in a new window.
                            ' Both the URL and the visible text are HTML-encoded, so quotes or
                            ' angle brackets in an address cannot break the single-quoted href.
                            If ColNamesSel(NCol) = "GameSiteAddress" Then
                                Try
                                    GetSrcDest(bHomeSrc, SrcAddr, R, T)
                                    If bHomeSrc Then
                                        strGoogleLoc = "<a href='" & System.Net.WebUtility.HtmlEncode(MapsUrl(CVals(i, NCol), SrcAddr)) & "' target='_Blank'>" & System.Net.WebUtility.HtmlEncode(CVals(i, NCol)) & "</a>"
                                    Else
                                        strGoogleLoc = "<a href='" & System.Net.WebUtility.HtmlEncode(MapsUrl(CVals(i, NCol))) & "' target='_Blank'>" & System.Net.WebUtility.HtmlEncode(CVals(i, NCol)) & "</a>"
                                    End If
                                    CVals(i, NCol) = strGoogleLoc
                                Catch ex As Exception
                                End Try
                            End If
                        End If

                        ' The third argument is False only for the last column, telling
                        ' WriteTextField that no separator follows.
                        WriteTextField(F1, CVals(i, NCol), NCol < NColsList - 1, NCol)

                    Next NCol
                    F1.WriteLine()
                Next i
                If ITextOutputType = 4 Then F1.Write("</table>")
                ' The closing table tag is written first so that Close flushes it together with
                ' the rest.
                F1.Close()
                Cursor.Current = Cursors.Default
                If bInform Then
                    ' The count and the list name passed through SingPlrl make up both the message
                    ' and its title.
                    If MessageBox.Show(NRowsList.ToString & " " & SingPlrl(strListName, NRowsList) & " written to: " & vbCrLf _
                                       & TextOutFileName, NRowsList.ToString & " " & SingPlrl(strListName, NRowsList) & " written.",
                                       MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel Then
                        blnEECancel = True
                    End If
                End If
                Return True
            Catch Excep As Exception
                Cursor.Current = Cursors.Default
                ' Releases the file handle on failure; whatever was written before the error stays
                ' on disk.
                If F1 IsNot Nothing Then F1.Dispose()
                MsgBox("** An error occurred writing to the text file **." & vbCrLf & Excep.Message)
            End Try

        Catch Excep As Exception
            MessageBox.Show(Excep.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return False

    End Function
    ''' <summary>
    ''' Suggests a name made of the database file name passed through RmvExt, an underscore, the
    ''' list name and .txt, or .html when bTextFilesAsHtml is set. The filter offers that extension
    ''' first, then all files.
    ''' </summary>
    Public Function GetTextOutFileName(ByRef TextOutFileName As String, elist As Subject) As Boolean

        Dim strFileName = Dbo.FileName
        Dim strListName As String = elist.ToString()

        Dim strExt = "txt"
        If bTextFilesAsHtml Then strExt = "html"

        RmvExt(strFileName)
        SF1.InitialDirectory = Pref.DBDir
        SF1.DefaultExt = strExt
        SF1.FileName = strFileName + "_" + strListName + "." & strExt

        SF1.Title = "Enter the Text file to Export the " & strListName & " to."
        SF1.CheckFileExists = False
        SF1.Filter = "*." & strExt & "|" & "*." & strExt & "|" & "*.*|*.*"
        If SF1.ShowDialog() <> DialogResult.OK Then
            Return False
        Else
            ' The ByRef name is set only when the dialog returns OK.
            TextOutFileName = SF1.FileName
            Return True
        End If

    End Function

    ''' <summary>
    ''' Runs when TC is entered, but loads refs only when ILoadedRefs is 1.
    ''' </summary>
    Private Sub RefList2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TC.Enter
        If ILoadedRefs = 1 Then initRefs()
    End Sub
    Private Sub cmdRefreshRefs_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        initRefs()
    End Sub
    Private Sub RefsTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefsTab.Click
        initRefs()
    End Sub
    Private Sub btnShowAllRefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAllRefs.Click
        ShowAllRefs()
    End Sub
    ''' <summary>
    ''' Resets every refs filter to its first entry and clears the available-time check. The table
    ''' is reloaded only when ILoadedRefs is 1.
    ''' </summary>
    Public Sub ShowAllRefs()
        Cursor.Current = Cursors.WaitCursor
        ddlRefsClass.SelectedIndex = 0
        ddlRefsActive.SelectedIndex = 0
        ddlRefsRef.SelectedIndex = 0
        ddlRefsCity.SelectedIndex = 0
        cmbFunctionsRefs.SelectedIndex = 0
        chkAvailableTime.Checked = False
        If ILoadedRefs = 1 Then LoadTableRefs()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stores the clicked column's name and the grid's current sort order as SQL text for later
    ''' loads of the refs table.
    ''' </summary>
    Private Sub DGRefs_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGRefs.ColumnHeaderMouseClick
        strSortKeyRefs = TblRefs.Columns(e.ColumnIndex).ToString()
        strSortDirRefs = strSortSql(DGRefs.SortOrder)
    End Sub

    ''' <summary>
    ''' After confirmation, passes each displayed row's ID (column 0) to XRefs.ChkRemove and counts
    ''' those it reports removed.
    ''' </summary>
    Private Sub btnDeleteRefsAllDisplayed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteRefsAllDisplayed.Click
        Dim aRow As DataRow

        Dim iRemoved As Integer
        Dim iNotRemoved As Integer = -1

        If MessageBox.Show("Delete all Refs in the current Display List?", "Delete Confirm.",
        MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        For Each aRow In TblRefs.Rows
            iNotRemoved = iNotRemoved + 1
            IDNoRefs = aRow(0)
            If XRefs.ChkRemove(IDNoRefs) Then
                iRemoved = iRemoved + 1
            End If
        Next
        ' Removing refs also affects games and assignments, so all three changed flags are set
        ' before InitItemsTables rebuilds the tables.
        blnRefsChanged = True
        blnGamesChanged = True
        blnAsssChanged = True
        Call InitItemsTables()
        If iRemoved > 0 Then
            MessageBox.Show(iRemoved.ToString & " Refs Deleted.", "Refs Deleted.",
            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub


    ''' <summary>
    ''' Emails a copy of the current Access database as an attachment to a fixed support address.
    ''' SQL Server databases are refused. Returns True only after Send succeeds.
    ''' </summary>
    Public Function EmailCurrentDatabase() As Boolean
        Dim Message As System.Net.Mail.MailMessage = Nothing
        Dim To_Address = "Support@bluefield.example"
        Dim Attachment As System.Net.Mail.Attachment
        Dim Smtp_Server As New System.Net.Mail.SmtpClient
        Dim intMailsSent As Integer = 0

        Dim strBakFile As String = ""

        If Dbo.bIsDbSqlServer Then
            MessageBox.Show("Current Database is in Sql Server.  Only Access databases can be emailed.",
                            "Database is not an Access database",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If MessageBox.Show("Mail Current Database to: Bluefield Software (" + To_Address + ")?", "Mail Current Database",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return False
        End If

        Try
            ' If setup reports failure, Exit Try jumps past both handlers and the function ends
            ' returning False.
            If Not SetupGmailServer(Smtp_Server, Message, False) Then
                Exit Try
            End If
            Message.To.Add(To_Address)
            ' The sender address comes from preferences, and without one the mail is not sent.
            If Pref.AssignersEmailAddr.Length = 0 Then
                MessageBox.Show("Program Preferences has no Email Address specified, this is needed to send the email.",
                                "Missing Email Address",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Message.From = New System.Net.Mail.MailAddress(Pref.AssignersEmailAddr)
            Message.Body = "Please find attached Ref Scheduler Database to post to the internet for " & DBPrefs.Sport & " Chapter_Code: " & Chapter_Code
            Message.Subject = "Ref Scheduler Database for " & DBPrefs.Sport & " Chapter_Code: " & Chapter_Code

            If Not IO.File.Exists(Dbo.DbName) Then
                MessageBox.Show("Current Database was not found at this location:" & vbCrLf & vbCrLf &
                                Dbo.DbName, "Current Database file not found.",
                            MessageBoxButtons.OK, MessageBoxIcon.Question)
                Return False
            End If



            MessageBox.Show("Current Database will be copied to '" & "UploadDB.mdb" & "' replacing a '" & "UploadDB.mdb' that may exist." & vbCrLf & vbCrLf &
                            "UploadDB.mdb will then be emailed to Bluefield Software to replace the current Database Accessed on " &
                            "the Internet for Chapter Code: " & Chapter_Code,
                            "Current Database will be copied to UploadDB.mdb for Emailing",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.WaitCursor
            ' For example, a DBDir of D:\Sched becomes D:\Sched\UploadDB.mdb. If the open database
            ' already has that name, compared without case, the copy goes to UploadDB2.mdb so the
            ' source is not overwritten.
            strBakFile = Pref.DBDir
            If Not strBakFile.EndsWith("\") Then
                strBakFile += "\"
            End If
            tmp = strBakFile + "UploadDB.mdb"
            If tmp.ToLower = Dbo.DbName.ToLower Then
                strBakFile += "UploadDB2.mdb"
            Else
                strBakFile = tmp
            End If
            ' File.Copy without the overwrite argument throws if the target exists, so any earlier
            ' copy is deleted first.
            If IO.File.Exists(strBakFile) Then
                IO.File.Delete(strBakFile)
            End If
            IO.File.Copy(Dbo.DbName, strBakFile)
            Attachment = New System.Net.Mail.Attachment(strBakFile)
            ' Send errors go to ShowEmailErrorMessage with code 2. The Finally block disposes the
            ' attachment, message and client on both paths, which also releases the copied file.
            Try
                Message.Attachments.Add(Attachment)

                Me.Cursor = Cursors.WaitCursor

                ' Send the message. 
                Smtp_Server.Send(Message) ' Send the message. 
                Me.Cursor = Cursors.Default

                intMailsSent += 1

                Me.Cursor = Cursors.Default
                MessageBox.Show("Mail sent with attached Database to: " & vbCrLf & vbCrLf &
                                "Bluefield Software" + vbCrLf +
                                "Email Address: " + To_Address, "Mail Sent",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)

                Return True
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                ShowEmailErrorMessage(2, ex)
                Return False
            Finally
                Attachment.Dispose()
                Message.Dispose()
                Smtp_Server.Dispose()
            End Try

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Problem deleting, copying, or attaching Database: " & strBakFile & vbCrLf &
                            ex.Message, "Problem sending Database",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
        Me.Cursor = Cursors.Default
    End Function

End Class
