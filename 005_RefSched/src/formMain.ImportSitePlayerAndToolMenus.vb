' Imports one or more chapters from a second database into the open one, and wires the site,
' player, league and video menu items to export, email, print, import and view routines.
' Import_Chapter gets a source from the user (a SQL Server login or an Access file) and opens it
' as Dbo2. For each row of tblChapterToImport it runs the collection imports in a fixed order,
' then copies block and announcement rows into Dbo with SQL it builds itself, and offers to adopt
' the imported chapter code. Once the source has been reached, bDoImport, bImportAll,
' Dbo.bDoImport and Dbo2.bDoImport are cleared, whether the loop finishes or exits early. The
' other handlers mostly pass a format string or a Subject to frmAll2, and after an import or an
' editing dialog they call frmAll2.InitTables.
Imports RSCode
Imports GenSubs
Imports ET
Imports System.IO
Imports System.Net.Mail
Imports Microsoft.VisualBasic.Compatibility.VB6


Partial Public Class formMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' bSqlServer selects the source. True shows a SQL Server login form bound to Dbo2; False asks
	''' for an .mdb file and stores its path in ImportFileName. It is ByRef but never assigned here.
	''' </summary>
	Public Sub Import_Chapter(ByRef bSqlServer As Boolean)
		Dim iCount As Integer
		Dim odr As OleDb.OleDbDataReader
		Dim R As clsRef
		Dim strRefText As String = ""
		Dim frmChapters As New formChapters(frmMain)
		Dim bDb2Opened As Boolean = False

		Try
			' The announcement count for the current chapter, together with the item counts below,
			' decides whether to offer clearing the chapter. Collections are tested with > 1, so a
			' lone item does not prompt: for example, XRefs holding 1 item with no announcements
			' and every other collection at 1 or less skips the question.
			odr = Dbo.GenGetReader("Select count(*) from RS_Announcements Where Chp_ID=" & Dbo.Chp_ID.ToString)
			If odr.HasRows Then
				odr.Read()
				iCount = odr.Item(0)
			End If
			odr.Close()
			odr.Dispose()
			If iCount > 0 Or XRefs.oItems.Count > 1 Or XSchClubs.oItems.Count > 1 Or XLeagues.oItems.Count > 1 _
		   Or XTeams.oItems.Count > 1 Or XSites.oItems.Count > 1 Or XPlayers.oItems.Count > 1 Or _
		   XVideos.oItems.Count > 1 Or XGames.oItems.Count > 1 Then
				If MessageBox.Show("Clear the Chapter before the Import?", "Clear Database Chapter", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
					ClearChapter()
				End If
			End If

			' Dbo2 is replaced by a new clsDbo on every call before the source is chosen.
			Dbo2 = New clsDbo
			If bSqlServer Then
				Dim frmS As New formSSLogin With {
					.Db = Dbo2
				}
				' Cancelling either dialog returns before bDb2Opened is set, so the Finally
				' neither closes Dbo2 nor resets the import flags in that case.
				If frmS.ShowDialog() = DialogResult.OK Then
					Dbo2.bIsDbSqlServer = True
				Else
					Exit Sub
				End If
			Else
				OF1.InitialDirectory = Pref.DBDir
				OF1.FileName = ""
				OF1.Title = "Enter the Access Database to Import from."
				OF1.CheckFileExists = True
				OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
				If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then
					Exit Sub
				End If
				ImportFileName = OF1.FileName
			End If
			' This is set before OpenDb2GetChp_ID2 so that the Finally closes Dbo2 and clears the
			' flags even when opening fails or the import is declined.
			bDb2Opened = True
			' OpenDb2GetChp_ID2 fills tblChapterToImport, and bDoImport is checked afterwards to
			' decide whether to go on.
			If Not OpenDb2GetChp_ID2(tblChapterToImport) Then Exit Sub
			If Not bDoImport Then Exit Sub

			' Each source row supplies the source chapter's id and code through Chp_ID2 and
			' Chapter_Code2, which the later Dbo2 queries and the code comparison rely on.
			For Each row As DataRow In tblChapterToImport.Rows
				Chp_ID2 = row.Item("Chp_ID")
				Chapter_Code2 = row.Item("Chapter_Code")

				' In import-all mode, each source chapter goes into the target chapter with the
				' same code, which is selected or created and then cleared. Otherwise all data
				' lands in the currently open chapter, and the only clearing is the earlier
				' prompt.
				If bImportAll Then
					If frmChapters.bChapterExists(Chapter_Code2) Then
						frmChapters.GetChp_ID(Chapter_Code2)
						frmChapters.SelectChapter()
					Else
						frmChapters.AddChapter(Chapter_Code2)
					End If
					ClearChapter()
				End If

				' A failed import leaves the whole sub at once. Collections imported before it
				' stay imported, and Dbo2 is closed by the Finally below.
				If Not XRefs.Import(False, DSrc.AccessSS) Then Exit Sub
				blnRefsChanged = True
				If Not XSchClubs.Import(False, DSrc.AccessSS) Then Exit Sub
				blnSchClubsChanged = True
				If Not XLeagues.Import(False, DSrc.AccessSS) Then Exit Sub
				blnLeaguesChanged = True
				If Not XTeams.Import(False, DSrc.AccessSS) Then Exit Sub
				blnTeamsChanged = True
				If Not XSites.Import(False, DSrc.AccessSS) Then Exit Sub
				blnSitesChanged = True
				' blnAsssChanged is raised together with blnGamesChanged, and only after the games
				' import succeeds.
				If Not XGames.Import(False, DSrc.AccessSS) Then Exit Sub
				blnGamesChanged = True
				blnAsssChanged = True
				If Not XPlayers.Import(False, DSrc.AccessSS) Then Exit Sub
				blnPlayersChanged = True
				If Not XVideos.Import(False, DSrc.AccessSS) Then Exit Sub
				blnVideosChanged = True

				' DBPrefs are emptied and then reloaded from ImportFileName. In SQL Server mode
				' this sub does not assign ImportFileName, so it keeps whatever value it already
				' had.
				DBPrefs.DeleteAllItems()
				DBPrefs.ImportFileName = ImportFileName
				DBPrefs.Import_DBPrefs(False)

				' Blocks are read from Dbo2 by the source chapter id and inserted into Dbo under
				' the current Chp_ID. Quotes in UserType are doubled, and the numeric columns are
				' formatted by SqlNumber.
				Dim dt As DataTable = Dbo2.GetTab("Select * From RS_Blocks Where Chp_ID=" & Dbo2.Chp_ID.ToString, "Blocks")
				For Each dr As DataRow In dt.Rows
					Sql = "Insert into RS_Blocks (Chp_ID,UserType,Ref_DID,Block_DID,Block_Subject,Block_Type,Block_Order ) values (" _
					  & Chp_ID.ToString & ",'" & dr.Item("UserType").ToString.Replace("'", "''") & "'," _
					  & SqlNumber(dr.Item("Ref_DID")) & "," & SqlNumber(dr.Item("Block_DID")) & "," _
					  & SqlNumber(dr.Item("Block_Subject")) & "," & SqlNumber(dr.Item("Block_Type")) & "," _
					  & SqlNumber(dr.Item("Block_Order")) & " )"
					Dbo.GenNonQuerySql(Sql)
				Next

				' The left join supplies author names. An author is matched in XRefs by the text
				' "Lastname, Firstname" (e.g. Smith and Ann give "Smith, Ann"). If either name is
				' null, R stays a fresh clsRef and its ID goes into RefAuthor_ID.
				Dim dt2 As DataTable = Dbo2.GetTab("Select A.*,R.Lastname,R.Firstname from RS_Announcements A Left Join RS_Refs R on A.RefAuthor_ID=R.Ref_ID Where A.Chp_ID=" & Dbo2.Chp_ID.ToString, "Anns")
				' An exception on any announcement row shows its message and skips the remaining
				' rows, but the import of this chapter continues with SetMaxDIDs and the messages
				' below.
				Try
					For Each dr As DataRow In dt2.Rows
						R = New clsRef
						If Not IsDBNull(dr.Item("Lastname")) And Not IsDBNull(dr.Item("Firstname")) Then
							strRefText = dr.Item("Lastname") + ", " + dr.Item("Firstname")
							XRefs.FindItemWithText(strRefText, R)
						End If
						Sql = "Insert into RS_Announcements (Chp_ID,RefAuthor_ID,Ann_Date,Ann_Hide,Message ) values (" _
						& Chp_ID.ToString & "," & R.ID.ToString & "," & Dbo.SqlDateTime(CDate(dr.Item("Ann_Date"))) _
						& ",'" & dr.Item("Ann_Hide").ToString.Replace("'", "''") & "','" & dr.Item("Message").ToString.Replace("'", "''") & "' )"
						Dbo.GenNonQuerySql(Sql)
					Next
				Catch ex As Exception
					MessageBox.Show(ex.Message)
				End Try
				' The count message appears only in single-chapter mode; import-all reports once
				' at the end instead.
				If dt2.Rows.Count > 0 And Not bImportAll Then
					MessageBox.Show(dt2.Rows.Count.ToString & " Announcements Imported to the Database.", "Announcements Imported", MessageBoxButtons.OK, MessageBoxIcon.Information)
				End If

				Dbo.SetMaxDIDs()

				' The refresh runs once per imported chapter, after all of its rows have been
				' written.
				RefreshFrmAll2(False)

				' Str describes the source and Str2 the target; a Server line is added only for a
				' SQL Server database.
				Dim Str2, Str As String
				If Dbo2.bIsDbSqlServer Then
					Str = "Server: " & Dbo2.SSServer & vbCrLf & "Database: " & Dbo2.DbName
				Else
					Str = "Database: " & Dbo2.DbName
				End If
				If Dbo.bIsDbSqlServer Then
					Str2 = "Server: " & Dbo.SSServer & vbCrLf & "Database: " & Dbo.DbName
				Else
					Str2 = "Database: " & Dbo.DbName
				End If


				MessageBox.Show(Str & vbCrLf & "Chapter_Code: '" & Chapter_Code2 & "'" & vbCrLf & vbCrLf _
								& "Imported into" & vbCrLf & vbCrLf _
								& Str2 & vbCrLf & "Chapter_Code: '" & Chapter_Code & "'",
								"Import Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
				' Codes are compared after Trim, so "ABC " and "ABC" count as equal and cause no
				' prompt. If they differ and the imported code already exists in RS_Chapters, the
				' user is only told so. Otherwise, answering Yes renames the current chapter: for
				' example, current "ABC" and imported "XYZ" gives Chapter_Code "XYZ" in the table,
				' the variable, the title bar and the status bar.
				If Chapter_Code.Trim <> Chapter_Code2.Trim Then
					odr = Dbo.GenGetReader("Select * from RS_Chapters where Chapter_Code='" & Chapter_Code2.Replace("'", "''") & "'")
					If odr.HasRows Then
						'raise error about duplicate Chapter_Codes
						MessageBox.Show("'" & Chapter_Code2 & "' is already a Chapter_Code in: " & vbCrLf & vbCrLf _
										& Str2 & "," & vbCrLf & vbCrLf & "so this Chapter's Chapter_Code of: '" & Chapter_Code _
										& "'" & vbCrLf & "cannot be changed to Imported Chapter's Chapter_Code of: '" & Chapter_Code2 & "'.",
										"Chapter_Code already in " & Dbo.DbName, MessageBoxButtons.OK, MessageBoxIcon.Information)
					Else
						If MessageBox.Show("Change: " & vbCrLf & "Current Database Chapter_Code '" & Chapter_Code _
										 & "' to " & vbCrLf & "Imported Database Chapter_Code '" & Chapter_Code2 & "'?",
											"Change Chapter_Code?",
											MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
							Dbo.GenNonQuerySql("Update RS_Chapters Set Chapter_Code='" & Chapter_Code2.Replace("'", "''") & "' Where Chp_ID=" _
											   & Chp_ID.ToString)
							Chapter_Code = Chapter_Code2
							frmMain.Text = "Ref Scheduler - Database: " & Dbo.FileName & " - Chapter: " & Chapter_Code
							frmMain.stbMain.Panels(0).Text = "Database Currently Open: " _
							   & (Dbo.SSServer & " " & Dbo.DbName).Trim & " - Chapter: " & Chapter_Code

							MessageBox.Show("Chapter_Code changed to: " & Chapter_Code2, "Import Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
						End If
					End If
					odr.Close()
					odr.Dispose()
				End If
			Next

			' Reached only when every chapter finished. An early Exit Sub above is handled by
			' the Finally below.
			Dbo2.CloseDB()

			If bImportAll Then
				MessageBox.Show("All (" & tblChapterToImport.Rows.Count.ToString & ") Chapters Imported.", "All Chapters Imported", MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If
			' bDb2Opened is cleared along with the flags so the Finally does not close Dbo2 a
			' second time after the CloseDB above.
			bDoImport = False
			Dbo.bDoImport = bDoImport
			Dbo2.bDoImport = bDoImport
			bImportAll = False
			bDb2Opened = False
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		Finally
			If bDb2Opened Then
				Dbo2.CloseDB()
				bDoImport = False
				Dbo.bDoImport = bDoImport
				Dbo2.bDoImport = bDoImport
				bImportAll = False
			End If
		End Try
	End Sub

	''' <summary>
	''' The value is formatted with the invariant culture so the decimal separator is always '.',
	''' whatever the locale: 2.5 gives "2.5", not "2,5". Convert.ToDecimal throws
	''' InvalidCastException on DBNull, and the outer Catch of Import_Chapter reports it.
	''' </summary>
	Private Function SqlNumber(ByVal v As Object) As String
		Return Convert.ToDecimal(v).ToString(Globalization.CultureInfo.InvariantCulture)
	End Function

	''' <summary>
	''' The three site-schedule export handlers differ only in the format string they pass to
	''' ExportSiteScheds, and each reports an exception in its own message box.
	''' </summary>
	Private Sub tsmiSiteSchedulesExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSiteSchedulesExcel.Click
		Try
			frmAll2.ExportSiteScheds("Excel")
		Catch ex As Exception
			MessageBox.Show("Unexpected Exception while Exporting Site Schedules to Excel." & vbCrLf & vbCrLf _
							& ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub

	Private Sub tsmiSiteSchedulesText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSiteSchedulesText.Click
		Try
			frmAll2.ExportSiteScheds("Text")
		Catch ex As Exception
			MessageBox.Show("Unexpected Exception while Exporting Site Schedules to Text." & vbCrLf & vbCrLf _
							& ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub

	''' <summary>
	''' ICalType is set before the export and stays CalPerGame afterwards for any later calendar
	''' output.
	''' </summary>
	Private Sub tsmiSiteSchedulesCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSiteSchedulesCal.Click
		Try
			ICalType = clsItem.CalendarTypes.CalPerGame
			frmAll2.ExportSiteScheds("Calendar")
		Catch ex As Exception
			MessageBox.Show("Unexpected Exception while Exporting Site Schedules to Calendar Files." & vbCrLf & vbCrLf _
							& ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub

	''' <summary>
	''' Nothing is sent unless IsGmailSet(True, True) returns True.
	''' </summary>
	Private Sub tsmiEmailSitesExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailSitesExcel.Click

		Try
			If IsGmailSet(True, True) Then
				frmAll2.EmailSiteScheds("Excel")
			End If
		Catch ex As Exception
			MessageBox.Show("Unexpected Exception while Emailing Site Schedules." & vbCrLf & vbCrLf _
								& ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub

	Private Sub tsmiEmailSitesText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailSitesText.Click
		Try
			If IsGmailSet(True, True) Then
				frmAll2.EmailSiteScheds("Text")
			End If
		Catch ex As Exception
			MessageBox.Show("Unexpected Exception while Emailing Site Schedules." & vbCrLf & vbCrLf _
								& ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub

	Private Sub tsmiEmailSitesCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailSitesCal.Click
		Try
			ICalType = clsItem.CalendarTypes.CalPerGame
			If IsGmailSet(True, True) Then
				frmAll2.EmailSiteScheds("Calendar")
			End If
		Catch ex As Exception
			MessageBox.Show("Unexpected Exception while Emailing Site Schedules." & vbCrLf & vbCrLf _
								& ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub

	''' <summary>
	''' Unlike the export and email handlers, the print handlers have no Try, so exceptions from
	''' PrintSiteScheds are not caught here.
	''' </summary>
	Private Sub tsmiPrintSiteExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrintSiteExcel.Click
		frmAll2.PrintSiteScheds("Excel")
	End Sub

	Private Sub tsmiPrintSiteText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrintSiteText.Click
		frmAll2.PrintSiteScheds("Text")
	End Sub

	Private Sub tsmiPrintSiteCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrintSiteCal.Click
		ICalType = clsItem.CalendarTypes.CalPerGame
		frmAll2.PrintSiteScheds("Calendar")
	End Sub

	''' <summary>
	''' The toolbar buttons reuse the Excel menu handlers through PerformClick, so they share those
	''' handlers' error handling.
	''' </summary>
	Private Sub tsbExcelSiteSch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExcelSiteSch.Click
		tsmiSiteSchedulesExcel.PerformClick()
	End Sub

	Private Sub tsbMailSiteSch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMailSiteSch.Click
		tsmiEmailSitesExcel.PerformClick()
	End Sub

	''' <summary>
	''' The Access team import passes True as the first Import argument and reads the file from
	''' ImportFileName. Besides teams, it also marks school clubs as changed.
	''' </summary>
	Private Sub tsmiImportTeamsAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportTeamsAccess.Click
		Try
			OF1.InitialDirectory = Pref.DBDir
			OF1.FileName = ""
			OF1.Title = "Enter the Access Database to Import the Teams from."
			OF1.CheckFileExists = True
			OF1.Filter = "*.mdb|*.mdb|*.*|*.*"

			If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
				ImportFileName = OF1.FileName
				XTeams.Import(True, DSrc.AccessSS)
				blnSchClubsChanged = True
				blnTeamsChanged = True
				frmAll2.InitTables()

			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try

	End Sub

	''' <summary>
	''' Site import follows the same pattern as team import: it also raises blnSchClubsChanged and
	''' then reinitialises frmAll2's tables.
	''' </summary>
	Private Sub tsmiImportSitesAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportSitesAccess.Click
		Try
			OF1.InitialDirectory = Pref.DBDir
			OF1.FileName = ""
			OF1.Title = "Enter the Access Database to Import the Sites from."
			OF1.CheckFileExists = True
			OF1.Filter = "*.mdb|*.mdb|*.*|*.*"

			If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
				ImportFileName = OF1.FileName
				XSites.Import(True, DSrc.AccessSS)
				blnSchClubsChanged = True
				blnSitesChanged = True
				frmAll2.InitTables()

			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try

	End Sub

	Private Sub tsmiCreateNewSSDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCreateNewSSDB.Click
		CreatNewDatabaseMain(True)
	End Sub

	Private Sub SetWebAnnouncementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetWebAnnouncementsToolStripMenuItem.Click
		Dim frmN As New formAnnAddEdit()
		frmN.ShowDialog()

	End Sub

	''' <summary>
	''' All item tables are rebuilt before the statistics are shown.
	''' </summary>
	Private Sub tsmiDBStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiDBStats.Click
		frmAll2.InitAllItemsTables()
		ShowDBChapterStats()
	End Sub

	Private Sub tsmiGameDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiGameDates.Click
		Dim frm As New formChgGameTime(Me)
		frm.ShowDialog()
	End Sub

	''' <summary>
	''' The player form is set up before it is shown, and frmAll2's tables are rebuilt after it
	''' closes; the league and video handlers below follow the same order.
	''' </summary>
	Private Sub tsmiViewPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewPlayers.Click
		frmPlayer.Setup()
		frmPlayer.ShowDialog()
		frmAll2.InitTables()
	End Sub


	Private Sub tsmiPlayersExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPlayersExcel.Click
		frmAll2.OutputExcel(Subject.Players)
	End Sub

	Private Sub tsmiPlayersText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPlayersText.Click
		frmAll2.PutOutTextList(Subject.Players)
	End Sub

	Private Sub tsmiEmailPlayersExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailPlayersExcel.Click
		Try
			If IsGmailSet(True, True) Then
				frmAll2.EmailPlayerScheds("Excel")
			End If
		Catch ex As Exception
			MessageBox.Show("Unexpected Exception while Emailing Player Schedules." & vbCrLf & vbCrLf _
							& ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub

	Private Sub tsmiEmailPlayersText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailPlayersText.Click
		Try
			If IsGmailSet(True, True) Then
				frmAll2.EmailPlayerScheds("Text")
			End If
		Catch ex As Exception
			MessageBox.Show("Unexpected Exception while Emailing Player Schedules." & vbCrLf & vbCrLf _
							& ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub
	''' <summary>
	''' Player calendars use PlayerFormat, whereas the site calendar handlers use CalPerGame.
	''' </summary>
	Private Sub tsmiEmailPlayersCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailPlayersCal.Click
		Try
			ICalType = clsItem.CalendarTypes.PlayerFormat
			If IsGmailSet(True, True) Then
				frmAll2.EmailPlayerScheds("Calendar")
			End If
		Catch ex As Exception
			MessageBox.Show("Unexpected Exception while Emailing Player Schedules." & vbCrLf & vbCrLf _
							& ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub


	Private Sub tsmiImportPlayersAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportPlayersAccess.Click
		Try
			OF1.InitialDirectory = Pref.DBDir
			OF1.FileName = ""
			OF1.Title = "Enter the Access Database to Import the Players from."
			OF1.CheckFileExists = True
			OF1.Filter = "*.mdb|*.mdb|*.*|*.*"

			If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
				ImportFileName = OF1.FileName
				XPlayers.Import(True, DSrc.AccessSS)
				blnPlayersChanged = True
				frmAll2.InitTables()

			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try

	End Sub

	''' <summary>
	''' FilterIndex is 1-based, so 2 preselects the *.xlsx entry of this filter.
	''' </summary>
	Private Sub tsmiImportPlayersExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportPlayersExcel.Click
		Try
			OF1.InitialDirectory = Pref.DBDir
			OF1.FileName = ""
			OF1.Title = "Enter the Excel file to Import the Players from."
			OF1.CheckFileExists = True
			OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
			OF1.FilterIndex = 2

			If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
				ImportFileName = OF1.FileName
				XPlayers.Import(False, DSrc.Excel)
				blnPlayersChanged = True
				frmAll2.InitTables()

			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try

	End Sub

	''' <summary>
	''' FilterIndex 1 preselects *.txt. DSrc.Text with False as the first argument selects the
	''' text-file path of the player import.
	''' </summary>
	Private Sub tsmiImportPlayersText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportPlayersText.Click
		Try
			OF1.InitialDirectory = Pref.DBDir
			OF1.FileName = ""
			OF1.Title = "Enter the Text File to Import the Players from."
			OF1.CheckFileExists = True
			OF1.Filter = "*.txt|*.txt|*.*|*.*"
			OF1.FilterIndex = 1

			If OF1.ShowDialog() = Windows.Forms.DialogResult.OK Then
				ImportFileName = OF1.FileName
				XPlayers.Import(False, DSrc.Text)
				blnPlayersChanged = True
				frmAll2.InitTables()

			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try

	End Sub

	Private Sub tsmiQuickAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiQuickAdd.Click
		Dim frmQ As New formQuickAdd

		frmQ.ShowDialog()
	End Sub

	Private Sub tsmiLeaguesText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLeaguesText.Click
		frmAll2.PutOutTextList(Subject.Leagues)
	End Sub

	Private Sub tsmiLeaguesExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLeaguesExcel.Click
		frmAll2.OutputExcel(Subject.Leagues)
	End Sub


	Private Sub tsmiViewLeagues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewLeagues.Click
		frmLeague.Setup()
		frmLeague.ShowDialog()
		frmAll2.InitTables()
	End Sub

	Private Sub tsmiCreatePlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCreatePlayers.Click
		Dim frmCP As New formCreatePlayers

		frmCP.ShowDialog()

	End Sub

	Private Sub VideosFormToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideosFormToolStripMenuItem.Click
		frmVideo.Setup()
		frmVideo.ShowDialog()
		frmAll2.InitTables()
	End Sub

End Class
