' Prints the exported ref, team and site schedule files as Excel, text or calendar output, and
' holds the page handlers the text printout uses. Each Print…Scheds routine follows the same path:
' an options dialog, the output folder, the rows to print (picked in a selection dialog or taken
' from frmAll2's table), then one PrintXlsTxtCal call per row. PrintXlsTxtCal picks
' PrintExcelFile, PrintTextFile or CalFunction from the type name, with no regard to case, and
' counts printed files in the caller's counter. Text printing shares FiletoPrint, PrintFont and
' PrintFilename with the Shared PrintPage and endPrnt handlers, so those fields must be set before
' PD.Print runs.
Imports System.Drawing.Printing
Imports GenSubs.GSubs

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints one ref schedule file per chosen ref and ends with a summary of how many were
    ''' printed; every failure inside is caught and shown as one message box.
    ''' </summary>
    Public Sub PrintRefScheds(ByVal FileType As String)

        Dim NFiles As Integer				'total schedule files
        Dim SavFile As String = ""			'file building name
        Dim TblRefs As DataTable			'datatable to be used
        Dim ETR As ET.clsETEleTab = Nothing	'selection table pointer
        Dim bOkay As Boolean = True

        Try
            SchedType = "Ref"
            blnEECancel = False
            ' A Cancel here leaves only SchedType and blnEECancel changed; the folder, rows and
            ' games view are not touched yet.
            Dim Args As New formRefSchedPrintOptions With {.FileType = FileType}
            If Args.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' FileDirectory starts as the ref export folder and is replaced only when the user is
            ' asked for one; an empty sDir after GetDirLoc ends the run.
            FileDirectory = Pref.RefExDir
            If Not Pref.bExportUseDefaultDir Then
                Dim sDir As String
                sDir = Pref.RefExDir
                GetDirLoc(sDir, "Directory Location of Ref Schedules.")
                If Len(sDir) = 0 Then Exit Sub
                FileDirectory = sDir
            End If
            NFiles = 0
            ' Rows come either from the selection dialog or, without it, from every row of
            ' frmAll2.TblRefs after InitAllTables.
            If Pref.bExportSelectItems Then
                frmAll2.TC.SelectedIndex = 0
                ' A table with fewer rows than the item count less one counts as a filtered
                ' subset, so the user is offered the full list before choosing.
                If frmAll2.TblRefs.Rows.Count < XRefs.oItems.Count - 1 Then
                    If AskYesNoCancel("Currently a Subset of Refs are Displayed." & vbCrLf & vbCrLf & "Select from All Refs?", "Refs to Select from", True) Then frmAll2.ShowAllRefs()
                    ' blnEECancel is checked straight after the prompt, so a cancel there stops
                    ' the run before the selection dialog opens.
                    If blnEECancel Then Exit Sub
                End If
                frmAll2.TC.SelectedIndex = 3
                TblRefs = EtSelectRefs(ETR, "Refs to Print " & FileType & " Schedule Files")
                ' An empty selection ends the run with no summary message.
                If TblRefs.Rows.Count = 0 Then Exit Sub
            Else
                frmAll2.InitAllTables()
                frmAll2.Show()
                TblRefs = frmAll2.TblRefs
            End If

            frmAll2.TC.SelectedIndex = 5            '09/08/2011
            ' ShowAllGames(True) runs before the loop, so every AutoExportRefSched call in it runs
            ' after that view change, not part way through the rows.
            If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then ShowAllGames(True)
            For Each drItem As DataRow In TblRefs.Rows
                Dim iItem As Integer
                ' Column 0 of each row holds the item index that XRefs.GetItem looks up; rows
                ' whose text is "(new)" are skipped.
                iItem = Convert.ToInt32(drItem.Item(0))
                XRefs.GetItem(iItem, R)
                If R.Text = "(new)" Then Continue For
                ' With bAlwaysWriteSchedules set, the file is written again before the existence
                ' check, so the check and the print see that fresh copy.
                If bAlwaysWriteSchedules Then AutoExportRefSched(R, FileType)
                SavFile = RefSchedFileName(FileType, R, False)
                ' A missing file only gets a message and the loop goes on. "Calendar" skips the
                ' check because that branch prints through CalFunction, not from SavFile. For
                ' example, FileType "Excel" with no file on disk shows the message, while
                ' "Calendar" still reaches the prompt.
                If Not IO.File.Exists(SavFile) And FileType <> "Calendar" Then
                    MessageBox.Show("Ref " & FileType & " File has not been Exported to disk: " & vbCrLf & vbCrLf & SavFile, "Ref " & FileType & " File not found.")
                Else
                    ' When the user declines, bOkay keeps its last value, so a No never reaches
                    ' the throw below. NFiles is passed ByRef and rises with each printed file.
                    If AskYesNoCancel("Print " & FileType & " Schedule File for: " & R.NameFL & "?", "Print " & FileType & " Schedule File", Pref.bExportInform) Then bOkay = PrintXlsTxtCal(SavFile, FileType, Pref.bExportInform, NFiles)
                    ' The throw lands in this method's Catch, which skips both the games-view
                    ' reset and the summary message.
                    If Not bOkay Then Throw New Exception("unexpected problem printing.")
                    If blnEECancel Then Exit For
                End If
            Next
            ' Puts frmAll2's ref games combo back to ALL; when it already shows ALL, the games
            ' table is reloaded directly, and only when ILoadedGames is 1.
            If bAlwaysWriteSchedules Then
                If frmAll2.ddlGamesRef.Text = "ALL" Then
                    If ILoadedGames = 1 Then LoadTableGames(False)
                Else
                    frmAll2.ddlGamesRef.Text = "ALL"
                End If
            End If
            ' Both summaries report NFiles and the folder; blnEECancel only picks between the
            ' Canceled and Completed titles.
            If blnEECancel Then
                MessageBox.Show("Canceled: Ref Schedules Print " & FileType & " Files." & vbCrLf & vbCrLf & NFiles.ToString & " Ref Schedules were Printed from Directory:" & vbCrLf & FileDirectory, FileType & " Files Print Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Ref Schedules Print " & FileType & " Files." & vbCrLf & vbCrLf & NFiles.ToString & " Ref Schedules were Printed from Directory:" & vbCrLf & FileDirectory, FileType & " Files Print Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Printing Ref Schedule " & FileType & " Files." & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as PrintRefScheds for teams, except that the subset prompt shows all teams by
    ''' clicking frmAll2's show-all button. Afterwards it resets this form's ddlGamesTeam through
    ''' ShowAllCmb rather than frmAll2's combo.
    ''' </summary>
    Public Sub PrintTeamScheds(ByVal FileType As String)

        Dim NFiles As Integer				'total schedule files
        Dim SavFile As String = ""			'file building name
        Dim TblTeams As DataTable			'datatable to be used
        Dim ETT As ET.clsETEleTab = Nothing 'selection table pointer
        Dim bOkay As Boolean = True

        Try
            SchedType = "Team"
            blnEECancel = False
            Dim Args As New formTeamSchedPrintOptions With {.FileType = FileType}
            If Args.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            FileDirectory = Pref.TeamExDir
            If Not Pref.bExportUseDefaultDir Then
                Dim sDir As String
                sDir = Pref.TeamExDir
                GetDirLoc(sDir, "Directory Location of Team Schedules.")
                If Len(sDir) = 0 Then Exit Sub
                FileDirectory = sDir
            End If
            NFiles = 0
            If Pref.bExportSelectItems Then
                ' The team tab is selected before the subset check, whereas the ref version
                ' selects tab 0 for its check and tab 3 only afterwards.
                frmAll2.TC.SelectedIndex = 3
                If frmAll2.TblTeams.Rows.Count < XTeams.oItems.Count - 1 Then
                    If AskYesNoCancel("Currently a Subset of Teams are Displayed." & vbCrLf & vbCrLf & "Select from All Teams?", "Teams to Select from", True) Then frmAll2.btnShowAllTeams.PerformClick()
                    If blnEECancel Then Exit Sub
                End If
                TblTeams = EtSelectTeams(ETT, "", "Teams to Print " & FileType & " Schedule Files")
                If TblTeams.Rows.Count = 0 Then Exit Sub
            Else
                frmAll2.InitAllTables()
                frmAll2.Show()
                TblTeams = frmAll2.TblTeams
            End If
            frmAll2.TC.SelectedIndex = 5            '09/08/2011
            If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then ShowAllGames(True)
            For Each drItem As DataRow In TblTeams.Rows
                Dim iItem As Integer
                iItem = Convert.ToInt32(drItem.Item(0))
                GetTeam(iItem, T)
                If T.Text = "(new)" Then Continue For
                If bAlwaysWriteSchedules Then AutoExportTeamSched(T, FileType)
                SavFile = TeamSchedFileName(FileType, T, False)
                If Not IO.File.Exists(SavFile) And FileType <> "Calendar" Then
                    MessageBox.Show("Team " & FileType & " File has not been Exported to disk: " & vbCrLf & vbCrLf & SavFile, "Team " & FileType & " File not found.")
                Else
                    ' The prompt names the team by T.Text, where the ref version uses R.NameFL.
                    If AskYesNoCancel("Print " & FileType & " Schedule File for: " & T.Text & "?", "Print " & FileType & " Schedule File", Pref.bExportInform) Then bOkay = PrintXlsTxtCal(SavFile, FileType, Pref.bExportInform, NFiles)
                    If Not bOkay Then Throw New Exception("unexpected problem printing.")
                    If blnEECancel Then Exit For
                End If
            Next
            If bAlwaysWriteSchedules Then ShowAllCmb(ddlGamesTeam)
            If blnEECancel Then
                MessageBox.Show("Canceled: Team Schedules Print " & FileType & " Files." & vbCrLf & vbCrLf & NFiles.ToString & " Team Schedules were Printed from Directory:" & vbCrLf & FileDirectory, FileType & " Files Print Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Team Schedules Print " & FileType & " Files." & vbCrLf & vbCrLf & NFiles.ToString & " Team Schedules were Printed from Directory:" & vbCrLf & FileDirectory, FileType & " Files Print Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Printing Team Schedule " & FileType & " Files." & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as PrintTeamScheds for sites, using the site export folder, tab 4 for selection
    ''' and this form's ddlGamesGameSite for the reset after the loop.
    ''' </summary>
    Public Sub PrintSiteScheds(ByVal FileType As String)

        Dim NFiles As Integer				'total scheduel files
        Dim SavFile As String = ""			'file building name
        Dim TblSites As DataTable			'datatable to be used
        Dim ETS As ET.clsETEleTab = Nothing 'selection table pointer
        Dim bOkay As Boolean = True			'completion status
        Dim sDir As String					'folder to save export files in

        Try
            SchedType = "Site"
            blnEECancel = False
            Dim Args As New formSiteSchedPrintOptions With {.FileType = FileType}
            If Args.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            FileDirectory = Pref.SiteExDir
            If Not Pref.bExportUseDefaultDir Then
                sDir = Pref.SiteExDir
                GetDirLoc(sDir, "Directory Location of Site Schedules.")
                If Len(sDir) = 0 Then Exit Sub
                FileDirectory = sDir
            End If
            NFiles = 0
            If Pref.bExportSelectItems Then
                frmAll2.TC.SelectedIndex = 4
                If frmAll2.TblSites.Rows.Count < XSites.oItems.Count - 1 Then
                    If AskYesNoCancel("Currently a Subset of Sites are Displayed." & vbCrLf & vbCrLf & "Select from All Sites?", "Sites to Select from", True) Then frmAll2.btnShowAllSites.PerformClick()
                    If blnEECancel Then Exit Sub
                End If
                TblSites = EtSelectSites(ETS, "", "Sites to Print " & FileType & " Schedule Files")
                If TblSites.Rows.Count = 0 Then Exit Sub
            Else
                frmAll2.InitAllTables()
                frmAll2.Show()
                TblSites = frmAll2.TblSites
            End If
            frmAll2.TC.SelectedIndex = 5            '09/08/2011
            If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then ShowAllGames(True)
            For Each drItem As DataRow In TblSites.Rows
                Dim iItem As Integer
                iItem = Convert.ToInt32(drItem.Item(0))
                GetSite(iItem, Si)
                If Si.Text = "(new)" Then Continue For
                If bAlwaysWriteSchedules Then AutoExportSiteSched(Si, FileType)
                SavFile = SiteSchedFileName(FileType, Si, False)
                ' As with refs and teams, a missing file is only reported and a "Calendar" run
                ' skips the check.
                If Not IO.File.Exists(SavFile) And FileType <> "Calendar" Then
                    MessageBox.Show("Site " & FileType & " File has not been Exported to disk: " & vbCrLf & vbCrLf & SavFile, "Site " & FileType & " File not found.")
                Else
                    If AskYesNoCancel("Print " & FileType & " Schedule File for: " & Si.Text & "?", "Print " & FileType & " Schedule File", Pref.bExportInform) Then bOkay = PrintXlsTxtCal(SavFile, FileType, Pref.bExportInform, NFiles)
                    If Not bOkay Then Throw New Exception("unexpected problem printing.")
                    If blnEECancel Then Exit For
                End If
            Next
            If bAlwaysWriteSchedules Then ShowAllCmb(ddlGamesGameSite)
            If blnEECancel Then
                MessageBox.Show("Canceled: Site Schedules Print " & FileType & " Files." & vbCrLf & vbCrLf & NFiles.ToString & " Site Schedules were Printed from Directory:" & vbCrLf & FileDirectory, FileType & " Files Print Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Completed: Site Schedules Print " & FileType & " Files." & vbCrLf & vbCrLf & NFiles.ToString & " Site Schedules were Printed from Directory:" & vbCrLf & FileDirectory, FileType & " Files Print Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Printing Site Schedule " & FileType & " Files." & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves cmb on ALL. If it already shows ALL, setting the text again would change nothing, so
    ''' the games table is reloaded directly when ILoadedGames is 1.
    ''' </summary>
    Public Sub ShowAllCmb(ByVal cmb As System.Windows.Forms.ComboBox)
        If cmb.Text = "ALL" Then
            If ILoadedGames = 1 Then LoadTableGames(False)
        Else
            cmb.Text = "ALL"
        End If
    End Sub

    ''' <summary>
    ''' Returns True unless the text or calendar branch reports False. An Excel error is shown but
    ''' still returns True, and any other Dest returns True without printing or counting.
    ''' </summary>
    Public Function PrintXlsTxtCal(ByVal FileName As String, ByVal Dest As String, ByVal bInform As Boolean, ByRef ICnt As Integer) As Boolean
        '***************************************************************************************************
        'prints a schedule file as Excel, Text or Calendar
        'counts the files printed in ICnt
        '***************************************************************************************************
        PrintXlsTxtCal = True
        Cursor.Current = Cursors.WaitCursor
        ' ICnt rises only when PrintExcelFile returns without throwing; the Finally below runs on
        ' both paths.
        If Dest.ToLower = "excel" Then
            Try
                PrintExcelFile(FileName)
                ICnt = ICnt + 1
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                MsgBox("** An error occurred printing Excel file **." & vbCrLf & ex.Message)
            Finally
                Try
                    ' Late-bound cleanup call. Any error here is swallowed so that it cannot
                    ' replace the outcome of the print. Quit also ends an Excel that an error left running.
                    OExcelList.Quit()
                    OExcelList.Dispose()
                Catch
                End Try
            End Try

        ElseIf Dest.ToLower = "text" Then
            Try
                ' ICnt rises whether PrintTextFile returns True or False, and drops back to no
                ' increment only when it throws.
                PrintXlsTxtCal = PrintTextFile(FileName)
                ICnt = ICnt + 1
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                MsgBox("** An error occurred printing the Text file **." & vbCrLf & ex.Message)
                PrintXlsTxtCal = False
            End Try
        ElseIf Dest.ToLower = "calendar" Then
            ' ICnt and the inform flag go straight to CalFunction, which gives the result for this
            ' branch.
            PrintXlsTxtCal = CalFunction(3, ICnt, Pref.bExportInform)
        End If
        Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Drives Excel by late binding: it opens the file in a new Excel instance, prints the first
    ''' worksheet and closes the workbook without saving. OExcelList, OBookList and OSheetList are
    ''' fields, so PrintXlsTxtCal can still reach the Excel instance afterwards.
    ''' </summary>
    Public Sub PrintExcelFile(ByVal Filename As String)
        '*******************************************************************
        'Prints Excel file
        '*******************************************************************
        Dim SpreadFile As String = ""
        Dim OPageSetup As Object

        OExcelList = CreateObject("Excel.Application")

        'Select first worksheet in excel 
        OExcelList.SheetsInNewWorkbook = 1
        OBookList = OExcelList.Workbooks.Open(Filename)

        OSheetList = OBookList.Worksheets(1)

        OPageSetup = OSheetList.PageSetup

        'Check page orientation 
        If Pref.bPrintLandscape Then
            ' Landscape is set only when the preference asks for it; otherwise the workbook's own
            ' orientation stays.
            OPageSetup.Orientation = 2
        End If

        FileParts(Filename, SpreadFile, PrintFilename)
        RmvExt(PrintFilename)
        ' PrintFilename, as set by FileParts and RmvExt, becomes the centered header, cut to 31
        ' characters. A 45-character name keeps its first 31 characters, and a 12-character name
        ' is kept whole.
        OSheetList.PageSetup.CenterHeader = PrintFilename.Substring(0, CInt(IIf(PrintFilename.Length > 31, 31, PrintFilename.Length))) '09/02/12 truncate to 31 chars.
        OSheetList.PrintOut()

        ' Close(False) discards changes, so the page setup edits above are never saved to the
        ' file.
        OBookList.Close(False)
        OExcelList.Quit()
    End Sub

    ''' <summary>
    ''' Only names ending in .txt, in any case, go through the PrintDocument path and always return
    ''' True. Every other file is handed to clsGlobals.PrintFile, whose result is returned.
    ''' </summary>
    Public Function PrintTextFile(ByVal FilenameI As String) As Boolean
        '*******************************************************************
        'prints text file
        '*******************************************************************
        Dim SpreadFile As String = ""
        Dim bOkay As Boolean

        FileParts(FilenameI, SpreadFile, PrintFilename)
        RmvExt(PrintFilename)
        If FilenameI.ToLower.EndsWith(".txt") Then
            ' A .txt file goes to the printer page by page through PrintPage and endPrnt, with the
            ' printer and page settings of Printer Setup (as the calendar prints).
            PrintFont = New Font("Courier New", 10)
            ' The reader is a field because the Shared PrintPage reads the next lines from it on
            ' every page, and endPrnt closes it.
            FiletoPrint = New IO.StreamReader(FilenameI)
            Dim PD As New PrintDocument With {.PrinterSettings = PSDPrinterSettings, .DefaultPageSettings = PSDPageSettings}
            AddHandler PD.PrintPage, AddressOf PrintPage
            AddHandler PD.EndPrint, AddressOf endPrnt
            ' Print raises PrintPage once per page until HasMorePages stays False, then raises
            ' EndPrint.
            PD.Print()
            Return True
        End If
        bOkay = clsGlobals.PrintFile(FilenameI)
        Return bOkay
    End Function

    ''' <summary>
    ''' Each page gets a centered, bold, underlined heading holding PrintFilename, then as many file
    ''' lines as fit. Lines are drawn from the graphics origin because both margins stay zero, and
    ''' MarginBounds is used only for the line count and the centering width.
    ''' </summary>
    Public Shared Sub PrintPage(sender As Object, ByVal e As Printing.PrintPageEventArgs)     'raised by system for each page to be printed
        '*******************************************************************
        ' Prints a page of text file
        '*******************************************************************
        Dim maxLines As Single = 0
        Dim leftMargin As Single = 0
        Dim topMargin As Single = 0
        Dim LineCount As Integer = 0
        Dim Xpos As Single = 0
        Dim Ypos As Single = 0
        Dim line As String = Nothing
        Dim PrnFont As Font

        Try
            If Pref.bPrintLandscape Then e.PageSettings.Landscape = True
            ' The line count per page comes from margin height over font height. For example, 900
            ' units over a 16-unit line gives 56.25, so LineCount runs 2 through 56 and prints 55
            ' file lines under the heading.
            maxLines = e.MarginBounds.Height / PrintFont.GetHeight(e.Graphics)
            'print the heading and the first line as boldface.
            PrnFont = New Font(PrintFont, FontStyle.Underline Or FontStyle.Bold)
            Ypos = topMargin + (LineCount * PrintFont.GetHeight(e.Graphics))
            Xpos = leftMargin + (e.MarginBounds.Width - e.Graphics.MeasureString(PrintFilename, PrnFont).Width) / 2
            e.Graphics.DrawString(PrintFilename, PrnFont, Brushes.Black, Xpos, Ypos, New StringFormat)
            ' Skipping two line slots leaves a blank line under the heading.
            LineCount = LineCount + 2

            'loop through rest of file until max lines reached. Not-boldface.
            Do While LineCount < maxLines
                ' Only the slot at LineCount 2, the first file line on each page, keeps the
                ' heading font; later lines use PrintFont.
                If LineCount <= 2 Then
                    PrnFont = PrnFont
                Else
                    PrnFont = PrintFont
                End If
                line = FiletoPrint.ReadLine
                ' End of file stops the loop with line Nothing, which leaves HasMorePages False
                ' and ends the job.
                If line Is Nothing Then Exit Do
                Ypos = topMargin + (LineCount * PrnFont.GetHeight(e.Graphics))
                e.Graphics.DrawString(line, PrnFont, Brushes.Black, leftMargin, Ypos, New StringFormat)
                LineCount = LineCount + 1
            Loop
            ' A line that is not Nothing means the page filled up, so another page is asked for.
            ' That page reads on from the next line and repeats the heading.
            If line IsNot Nothing Then e.HasMorePages = True    'if string to print is longer than page
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox("** An error occurred printing the Text file **." & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once when the print job ends, whether it finished or was canceled. The reader is opened
    ''' again by each PrintTextFile call.
    ''' </summary>
    Public Shared Sub endPrnt(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)     'raised per system at end of prnt
        FiletoPrint.Close()
        FiletoPrint.Dispose()    'if no more pages print-cancel release access to file
    End Sub


    ''' <summary>
    ''' Reloads the games table when ILoadedGames is 1, so the list follows the home-only box as
    ''' soon as it changes.
    ''' </summary>
    Private Sub chkGamesHomeOnly_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGamesHomeOnly.CheckedChanged
        'Home selected or unselected
        If ILoadedGames = 1 Then LoadTableGames(False)
    End Sub

End Class
