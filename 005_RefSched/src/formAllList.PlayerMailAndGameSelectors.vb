' Builds export data from the form's tables, sizes text-export columns, emails player schedules,
' handles the Players tab buttons, and fills the Games filter combos from SQL. GetData chooses a
' DataTable by Subject and lists its column names. The ExcelExport2 dialog then sets the shared
' selection arrays NEESel, IEESel and IEESelF, and GetData packs the chosen values into CVals and
' ColNamesSel. SetTextOutputColumnWids reads those two arrays to set IColWid. EmailPlayerScheds
' walks a player table and mails each player their team's schedule, and the shared blnEECancel
' flag ends its loop early. LoadSelectorsGames reloads each game combo with a SELECT DISTINCT over
' one shared join and base filter.
Imports System.Net.Mail
Imports RefSched.clsGlobals
Imports RSCode
Imports ET

Partial Public Class formAllList
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Fills CVals with one row per table row and one column per selected field, packed from column
	''' 0 with no gaps. It also fills ColNamesSel with the matching headers, which
	''' SetTextOutputColumnWids later reads.
	''' </summary>
	Sub GetData(ByVal elist As Subject, ByVal Dest As String)
		' Filling all Columns in CVals and ColNamesSel using Selected Columns in Export Dialog
		' Nothing else is changed for future User changes in the Column Selection
		Dim I, J, NCols, NColsSel As Integer
		Dim DR As DataRow
		Dim StartTime As DateTime
		Dim strTitle As String = elist.ToString
		Dim Tbl As DataTable = Nothing
		Dim ExcelExport As ExcelExport2

		Try
			Select Case elist
				Case Subject.Refs : Tbl = TblRefs
				Case Subject.SchoolClubs : Tbl = TblSchClub
				Case Subject.Leagues : Tbl = TblLeagues
				Case Subject.Teams : Tbl = TblTeams
				Case Subject.Sites : Tbl = TblSites
				Case Subject.Games : Tbl = TblGames
				Case Subject.Players : Tbl = TblPlayers
				' Any subject not listed above falls back to the assignments table.
				Case Else : Tbl = TblAsss
			End Select

			NColsList = Tbl.Columns.Count
			' ReDim Preserve to NColsList gives an upper bound of NColsList, so there is one spare
			' slot after the last real name.
			ReDim Preserve ColNames(NColsList), ColNamesSel(NColsList)
			For I = 0 To NColsList - 1
				ColNames(I) = Tbl.Columns.Item(I).ColumnName
			Next I
			' Games get an extra column name that is not in the table. Its value is looked up per
			' game in the GameSiteAddress branch below.
			If elist = Subject.Games Then
				NColsList += 1
				ReDim Preserve ColNames(NColsList), ColNamesSel(NColsList)
				ColNames(NColsList - 1) = "GameSiteAddress"
			End If

			NRowsList = Tbl.Rows.Count

			ExcelExport = New ExcelExport2
			' normally request selection of format, column selection, sorting from User
			If elist <> Subject.Games Or blnEEAsk Then
				ExcelExport.Text = "Select " & strTitle & " " & Dest & " Export Fields"
				ExcelExport.Setup(NColsList, ColNames, Dest)
				ExcelExport.ShowDialog()
				' A cancel returns here before CVals is rebuilt, so it keeps the previous export's
				' values.
				If blnEECancel Then Exit Sub
			Else
				ExcelExport.Text = "Select " & strTitle & " " & Dest & " Export Fields"
				ExcelExport.Setup(NColsList, ColNames, Dest)
				ExcelExport.OkClose()
				If NEESel = 0 Then SetFullGameSchedSelectFields(NColsList)

			End If

			' Row index J runs from 0 to NRowsList-1. Packed columns never go past NEESel-1,
			' because entries whose flag is zero are skipped.
			ReDim CVals(NRowsList, NEESel)
			J = -1
			For Each DR In Tbl.Rows
				J += 1   ' Count as you go along for multiple tables
				NColsSel = -1
				' IEESel is 1-based and holds 1-based column numbers, hence ColNames(NCols - 1).
				' For example, selections 3, 5, 7 with column 5 flagged 0 fill CVals columns 0 and
				' 1 from names 3 and 7.
				For I = 1 To NEESel
					NCols = IEESel(I)
					If IEESelF(NCols) = 0 Then Continue For
					NColsSel += 1
					' A StartDate is cut to its short date form. A value that is not a date leaves
					' the cell Nothing.
					If ColNames(NCols - 1) = "StartDate" Then
						If IsDate(DR.Item("StartDate")) Then
							StartTime = DR.Item("StartDate")
							CVals(J, NColsSel) = StartTime.ToShortDateString
						End If
					ElseIf ColNames(NCols - 1) = "Chapter_Code" Then
						' Chapter_Code is taken from the global value, not from the row.
						CVals(J, NColsSel) = Chapter_Code
					ElseIf ColNames(NCols - 1) = "Image_Content" Then
						CVals(J, NColsSel) = "Null"
					ElseIf ColNames(NCols - 1) = "GameSiteAddress" And elist <> Subject.Sites Then
						' The first column of the row is used as the game ID, and FindItemWithID
						' fills G with that game.
						IDNoGames = DR.Item(0)
						XGames.FindItemWithID(IDNoGames, G)
						CVals(J, NColsSel) = G.GameSiteAddress
					Else
						Try
							' DBNull becomes an empty string. A failed lookup shows a message for
							' that cell, leaves it unset and goes on to the next field.
							CVals(J, NColsSel) = IIf(IsDBNull(DR.Item(ColNames(NCols - 1))), "", DR.Item(ColNames(NCols - 1)).ToString)
						Catch ex As Exception
							MessageBox.Show("GetData Conversion error:", "Export Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
						End Try
					End If
				Next I
			Next DR
			' Header names are 0-based and packed the same way as the data columns.
			NColsSel = -1
			' Headers use the same skip-and-pack rule as the data, so header k matches data column
			' k.
			For J = 1 To NEESel
				If IEESelF(IEESel(J)) = 0 Then Continue For
				NColsSel += 1 : ColNamesSel(NColsSel) = ColNames(IEESel(J) - 1)
			Next J
			' Blanks the unused header slots up to NEESel-1, so no header is left Nothing and no
			' name from an earlier export remains.
			For J = NColsSel + 1 To NEESel - 1 : ColNamesSel(J) = "" : Next J

		Catch ex As Exception
			MessageBox.Show("GetData Export Problem", "Export Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try

	End Sub

	''' <summary>
	''' GetUpperBound is used as a count. With CVals sized (NRowsList, NEESel), this covers rows 0
	''' to NRowsList-1 and columns 0 to NEESel-1. Each width is the longer of the header and the
	''' longest cell, plus 2. For example, header "Team" (4 characters) with a longest value of 9
	''' gives 11. Len of an unset cell is 0.
	''' </summary>
	Sub SetTextOutputColumnWids(ByVal ColSel() As String, ByVal CVals(,) As String)
		Dim NumCols As Integer = CVals.GetUpperBound(1)
		Dim NumRows As Integer = CVals.GetUpperBound(0)
		ReDim IColWid(NumCols)
		Dim R, C As Integer
		' ColSel needs a non-Nothing entry for every column. ColNamesSel meets this after GetData.
		For C = 0 To NumCols - 1 : IColWid(C) = ColSel(C).Length : Next C
		For R = 0 To NumRows - 1
			For C = 0 To NumCols - 1
				If Len(CVals(R, C)) > IColWid(C) Then IColWid(C) = Len(CVals(R, C))
			Next C
		Next R
		For C = 0 To NumCols - 1
			IColWid(C) += 2
		Next C
	End Sub

	Private Sub PlayersTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PlayersTab.Click
		initPlayers()
	End Sub

	''' <summary>
	''' Removes only the rows in the current player table. K counts the players that ChkRemove
	''' reports as removed, and InitItemsTables reloads the tables afterwards.
	''' </summary>
	Private Sub btnDeletePlayersAllDisplayed_Click(sender As Object, e As EventArgs) Handles btnDeletePlayersAllDisplayed.Click
		Dim J, K As Integer, DR As DataRow

		J = -1 : K = 0
		If MessageBox.Show("Delete all Players in the current Display List?", "Delete Confirm.", MessageBoxButtons.YesNo,
		   MessageBoxIcon.Question) = DialogResult.Yes Then
			For Each DR In TblPlayers.Rows
				J += 1
				IDNoPlayers = DR.Item(0)
				If XPlayers.ChkRemove(IDNoPlayers) Then K += 1
			Next DR
			blnPlayersChanged = True

			InitItemsTables()
			If K > 0 Then MessageBox.Show(CStr(K) & " Players Deleted.", "Players Deleted.",
			   MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	''' <summary>
	''' For each selected player, loads the player and their team, then attaches or embeds the
	''' team's schedule file. The Calendar type is handed to CalFunction instead. Skipped players
	''' still count toward the "of N" total in the closing summary.
	''' </summary>
	Sub EmailPlayerScheds(ByVal FileType As String)
		Dim nMsgSent As Integer
		Dim mail As MailMessage = Nothing, mailserver As New SmtpClient
		Dim FileName As String = "", DR As DataRow, myAttachment As Attachment = Nothing
		Dim TblPlayersToUse As DataTable, EmailTemp As ET.clsETEleTab = Nothing

		nMsgSent = 0
		SchedType = "Player"
		blnEECancel = False
		Dim dlg As New formPlayerSchedMailOptions With {.FileType = FileType}
		' Cancelling the options dialog returns before any directory, table or mail work.
		If dlg.ShowDialog = DialogResult.Cancel Then Exit Sub

		FileDirectory = Pref.TeamExDir
		If Not Pref.bExportUseDefaultDir Then
			Dim DirLoc As String = Pref.TeamExDir
			GetDirLoc(DirLoc, "Directory Location of Player Schedules.")
			' An empty directory from GetDirLoc aborts the whole run.
			If Len(DirLoc) = 0 Then Exit Sub
			FileDirectory = DirLoc
		End If

		If Pref.bExportSelectItems Then
			frmAll2.TC.SelectedIndex = 7                  ' Starting point needed for CmbItems initialization 
			' When fewer players are displayed than the item count minus one, offers to show all
			' players first. A Cancel shows up in blnEECancel.
			If frmAll2.TblPlayers.Rows.Count < (XPlayers.oItems.Count - 1) Then
				If AskYesNoCancel("Currently a Subset of Players are Displayed." & vbCrLf & vbCrLf & "Select from All Players?",
									"Players to Select from", Pref.bExportInform) Then frmAll2.btnShowAllPlayers.PerformClick()
				If blnEECancel Then Exit Sub
			End If
			' Select Players to Email
			TblPlayersToUse = EtSelectPlayers(EmailTemp, "Players to Email " & FileType & " Schedules")
			' An empty selection ends the run without sending or showing a summary.
			If TblPlayersToUse.Rows.Count = 0 Then Exit Sub
		Else
			' Without item selection, every player in the reloaded table is used.
			frmAll2.InitAllTables()
			frmAll2.Show()
			TblPlayersToUse = frmAll2.TblPlayers
		End If

		frmAll2.TC.SelectedIndex = 5
		' For Calendar need to do all Games 
		If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then ShowAllGames(True)

		' If the mail server setup fails, the loop is skipped, but the summary below still reports
		' how many players were mailed.
		If SetupGmailServer(mailserver, mail, False) Then
			For Each DR In TblPlayersToUse.Rows
				GetPlayer(Convert.ToInt32(DR.Item(0)), P)
				GetTeam(P.Team_ID, T)
				Try
					mail = New MailMessage
					' A player with no address is skipped on OK, and Cancel ends the loop.
					If P.Email.Length = 0 Then
						If MessageBox.Show("Player: " & P.Text & " has no Email Address specified so this email will not be sent.",
						   "Missing Email Address", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.Cancel Then
							blnEECancel = True
						End If
						If blnEECancel Then Exit For
						Continue For
					End If
					mail.To.Add(P.Email)
					mail.From = New MailAddress(Pref.AssignersEmailAddr)
					mail.Subject = DBPrefs.Sport & " Player Schedule for: " & T.Text
					If FileType = "Calendar" Then
						SchedType = "Player"	' the previous calendar drawn set it to "Team"
						' The calendar branch passes nMsgSent and the inform flag to CalFunction
						' instead of building an attachment here.
						CalFunction(2, nMsgSent, Pref.bExportInform)
					Else
						If bAlwaysWriteSchedules Then AutoExportTeamSched(T, FileType)
						' The schedule file name depends on the team, not the player, so teammates
						' get the same file.
						FileName = TeamSchedFileName(FileType, T, False)
						If Not IO.File.Exists(FileName) Then
							Dim bFileOk As Boolean = AskFileName(FileName, "Player Schedule for: " & T.Text, Pref.TeamExDir, FileType)
							' Cancelling the file prompt leaves the method at once, with no
							' summary. The Finally block still disposes the current message.
							If blnEECancel Then Exit Sub
							If Not bFileOk Then Continue For
						End If

						Try
							' Text schedules can be embedded in the message body. Every other case
							' sends the file as an attachment.
							If Pref.bEmailTextEmbed And FileType = "Text" Then
								mail.Body = "<h1>" & DBPrefs.Sport & " Player Schedule for: " & T.Text & "</h1>"
								EmailTextCalEmbed(mail, FileName)
							Else
								mail.Body = "In attached file please find " & DBPrefs.Sport & " Player Schedule for: " & T.Text
								myAttachment = New Attachment(FileName)
								mail.Attachments.Add(myAttachment)
							End If
							' Only a yes answer sends the message and increments nMsgSent.
							If AskYesNoCancel("Mail " & FileType & " Player Schedule for: " & T.Text & vbCrLf & "to: " &
											  vbCrLf & vbCrLf & P.Firstname & " " & P.Lastname & vbCrLf &
											 "Email Address: " & P.Email & "?", "Mail Schedule", Pref.bExportInform) Then
								Cursor = Cursors.WaitCursor
								mailserver.Send(mail)
								Cursor = Cursors.Default
								nMsgSent += 1
								If Pref.bExportInform Then
									MessageBox.Show("Mail sent with " & FileType & "  Schedule to: " & vbCrLf & vbCrLf & P.Firstname & " " &
													 P.Lastname & vbCrLf & "Email Address: " & P.Email, "Mail Sent.",
													 MessageBoxButtons.OK, MessageBoxIcon.Information)
								End If
							End If
						Catch ex As Exception
							' A send error is reported, and the loop goes on to the next player.
							Cursor = Cursors.Default
							ShowEmailErrorMessage(1, ex)
						End Try

					End If
					If blnEECancel Then Exit For
				Catch ex As Exception
					MessageBox.Show(ex.Message, "Player Schedule not emailed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
				Finally
					' Runs on every exit from the iteration, including Continue For and Exit For.
					' Disposing a MailMessage also disposes its attachments, which releases the
					' file.
					If mail IsNot Nothing Then mail.Dispose()
				End Try
			Next DR
		End If

		' Resets the games team combo after schedules were written.
		If bAlwaysWriteSchedules Then ShowAllCmb(ddlGamesTeam)
		If blnEECancel Then
			MessageBox.Show("Canceled: Player Schedules Emailed." & vbCrLf & vbCrLf & nMsgSent.ToString & " of " & TblPlayersToUse.Rows.Count.ToString &
			" Player Schedules were mailed.", "Email Player Schedules Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
		Else
			MessageBox.Show("Completed: Player Schedules Emailed." & vbCrLf & vbCrLf & nMsgSent.ToString & " of " & TblPlayersToUse.Rows.Count.ToString &
			" Player Schedules were mailed.", "Email Player Schedules Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	Private Sub PlayersTab_Enter(sender As Object, e As EventArgs) Handles PlayersTab.Enter

	End Sub

	Private Sub btnShowAllPlayers_Click(sender As Object, e As EventArgs) Handles btnShowAllPlayers.Click
		' Cursor.Current changes the cursor only until the form's message loop resumes.
		Cursor.Current = Cursors.WaitCursor

		' Index 0 of each player filter combo is the unfiltered choice. The table is reloaded only
		' when players were already loaded once.
		ddlPlayersClass.SelectedIndex = 0
		ddlPlayersTeam.SelectedIndex = 0
		ddlPlayersSchClub.SelectedIndex = 0
		ddlPlayersTeamType.SelectedIndex = 0
		ddlPlayersNickName.SelectedIndex = 0
		ddlPlayersPosition.SelectedIndex = 0
		If ILoadedPlayers = 1 Then
			LoadTablePlayers()
		End If

		Cursor.Current = Cursors.Default
	End Sub

	Private Sub DGPlayers_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGPlayers.ColumnHeaderMouseClick
		' The sort key is the clicked column's name. SchClubName expands to a three-part key, and
		' the direction comes from the grid's SortOrder through strSortSql.
		strSortKeyPlayers = TblPlayers.Columns.Item(e.ColumnIndex).ToString
		If strSortKeyPlayers = "SchClubName" Then strSortKeyPlayers = "SchClubName+RS_Teams.TeamType+RS_Teams.NickName"
		If strSortKeyPlayers = "Team" Then strSortKeyPlayers = "Team"
		strSortDirPlayers = strSortSql(DGPlayers.SortOrder)
	End Sub

	Private Sub btnDeletePlayersAll_Click(sender As Object, e As EventArgs) Handles btnDeletePlayersAll.Click
		Dim MsgText As String

		' The count only changes the prompt's wording. DeleteAllItems removes every player either
		' way.
		If DGPlayers.RowCount <> (XPlayers.oItems.Count - 1) Then
			MsgText = "Delete all Players (Including Undisplayed Players)?"
		Else
			MsgText = "Delete all Players?"
		End If
		If MessageBox.Show(MsgText, "Delete Confirm.", MessageBoxButtons.YesNo,
		   MessageBoxIcon.Question) = DialogResult.Yes Then
			XPlayers.DeleteAllItems()
			blnPlayersChanged = True
			' Games and assignments are flagged changed as well, so they are rewritten along with
			' players.
			blnGamesChanged = True
			blnAsssChanged = True
			InitItemsTables()
			MessageBox.Show("All Players Deleted.", "Players Deleted.",
			   MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	''' <summary>
	''' Rebuilds the Games combos one after another. Each query runs over the same join Frm and a
	''' WHERE clause that GetCmbWhrGames builds from that combo, a field expression and the base
	''' filter Whr.
	''' </summary>
	Sub LoadSelectorsGames()
		Try
			' ***************** Pass 1. Initialization **************************                
			' Load Indv Selectors
			ILoadedGames = 0

			' Name Tables and Fields
			' 1. Set the number of selectors and allocate arrays 
			NumCombos = 9
			' Both arrays are 1-based, and index 0 is never set.
			ReDim ActualFldNames(NumCombos), ddlSelectDropDowns(NumCombos)

			' 2. Associate Field Names with SelectorCombo Boxes
			ddlSelectDropDowns(1) = ddlGamesGame_ID
			ddlSelectDropDowns(2) = ddlGamesStatus
			ddlSelectDropDowns(3) = ddlGamesDate
			ddlSelectDropDowns(4) = ddlGamesRef
			ddlSelectDropDowns(5) = ddlGamesSchClub
			ddlSelectDropDowns(6) = ddlGamesTeamType
			ddlSelectDropDowns(7) = ddlGamesTeam
			ddlSelectDropDowns(8) = ddlGamesGameSite
			ddlSelectDropDowns(9) = ddlGamesGameType

			' 3. Associate ActualFields with Selector Combo Boxes 
			ActualFldNames(1) = "G.DID"
			ActualFldNames(2) = "Status"
			ActualFldNames(3) = "GameDate"
			ActualFldNames(4) = "Lastname + ', ' + Firstname"
			' Team fields hold two expressions joined by "|": home (S1/T1) first, then visitor
			' (S2/T2).
			ActualFldNames(5) = dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & "|" & dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed)
			ActualFldNames(6) = "T1.TeamType|T2.TeamType"
			ActualFldNames(7) = dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & "|" & dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed)
			ActualFldNames(8) = "GameSite"
			ActualFldNames(9) = "GameType"

			' RS_RefGame joins only positions up to NumberRefs. Games with no refs still come
			' through the left joins, with null ref columns.
			Lnk = " (((((((RS_Games G  left join RS_Teams T1 on G.Home_ID=T1.Team_ID ) left join RS_SchClubs S1 on T1.SchClub_ID=S1.SchClub_ID) left join RS_Teams T2 on G.Visitor_ID=T2.Team_ID ) left join RS_SchClubs S2 on T2.SchClub_ID=S2.SchClub_ID) left join RS_RefGame A on A.Game_ID=G.Game_ID and A.Pos<=G.NumberRefs) left join RS_Refs R on A.Ref_ID=R.Ref_ID) left join RS_Sites Si on G.Site_ID=Si.Site_ID) "
			' ********************** Start ************************************
			Whr = " G.Chp_ID=" & Chp_ID.ToString & " and "
			If cmbFunctionsGames.SelectedIndex > 0 Then
				' The function filter can extend both the join Lnk and the condition Whr, so it
				' must run before Frm is built from Lnk.
				AddGameFunctionConstraint(Lnk, Whr)
				Whr &= " and "
			End If

			Frm = " From " & Lnk

			' Date
			Sql = "Select Distinct GameDate," & dbo.SqlFormatDate("GameDate", 1) & " as Game_Date " & Frm & GetCmbWhrGames(ddlGamesDate, ActualFldNames(3), Whr) & " Order by GameDate "
			LoadCombo(ddlGamesDate, Sql, "Game_Date", 1)
			If bFirstGameShow And ddlGamesDate.Items.Count > 1 Then
				' On the first show, the date combo is set to today's date in the display format,
				' as long as it has more than one entry.
				ddlGamesDate.Text = Now.Date.ToString(Pref.Display_mmddyy_Date)
				curGameDateSel = ddlGamesDate.Text
			End If

			' Game ID
			Sql = "Select Distinct G.DID " & Frm & GetCmbWhrGames(ddlGamesGame_ID, ActualFldNames(1), Whr)
			LoadCombo(ddlGamesGame_ID, Sql, "DID", 1)

			'Status
			Sql = "Select Distinct G.Status as Status " & Frm & GetCmbWhrGames(ddlGamesStatus, ActualFldNames(2), Whr)
			LoadCombo(ddlGamesStatus, Sql, "Status", 1)

			' Ref
			Sql = "Select Distinct " & dbo.Sqliif(dbo.SqlIsNull("R.Firstname"), "'None'", "(R.Lastname+', '+R.Firstname) ") & " As FullName, " & dbo.SqlNvl(" A.Ref_Id", "'-1'") & " as Ref_Id" & Frm & GetCmbWhrGames(ddlGamesRef, ActualFldNames(4), Whr)
			LoadCombo(ddlGamesRef, Sql, "Fullname", 1)

			' Team (Home and Visitor)
			Sql = "Select Distinct " & dbo.SqlTeamName("S1", "T1", NSchClubsUsed, NLeaguesUsed) & " as TeamFullName, T1.Team_Id as Team_Id " & Frm & GetCmbWhrGames(ddlGamesTeam, ActualFldNames(5), Whr) _
				  & " Union Select Distinct " & dbo.SqlTeamName("S2", "T2", NSchClubsUsed, NLeaguesUsed) & " as TeamFullName, T2.Team_Id as Team_Id " & Frm & GetCmbWhrGames(ddlGamesTeam, ActualFldNames(5), Whr)
			LoadCombo(ddlGamesTeam, Sql, "TeamFullname", 1)

			' SchClub  (Home and Visitor)
			Sql = "Select Distinct S1.SchClubName as SchClubName, S1.SchClub_Id as SchClub_Id " & Frm & GetCmbWhrGames(ddlGamesSchClub, ActualFldNames(6), Whr) _
				  & " Union Select Distinct S2.SchClubName as SchClubName, S2.SchClub_Id as SchClub_Id " & Frm & GetCmbWhrGames(ddlGamesSchClub, ActualFldNames(6), Whr)
			LoadCombo(ddlGamesSchClub, Sql, "SchClubName", 1)

			' Team Type
			Sql = "Select Distinct T1.TeamType as TeamType " & Frm & GetCmbWhrGames(ddlGamesTeamType, ActualFldNames(7), Whr) _
			& " Union Select Distinct T2.TeamType as TeamType " & Frm & GetCmbWhrGames(ddlGamesTeamType, ActualFldNames(7), Whr)
			LoadCombo(ddlGamesTeamType, Sql, "TeamType", 1)

			' Game Site 
			Sql = "Select Distinct " & dbo.SqlGameSiteName() & " as GameSite " & Frm & GetCmbWhrGames(ddlGamesGameSite, ActualFldNames(8), Whr)
			LoadCombo(ddlGamesGameSite, Sql, "GameSite", 1)

			' Game Type
			Sql = "Select Distinct GameType " & Frm & GetCmbWhrGames(ddlGamesGameType, ActualFldNames(9), Whr)
			LoadCombo(ddlGamesGameType, Sql, "GameType", 1)

			' Non Selector Combos
			If ILoaded = 0 Then
				cmbFunctionsGames.Items.Clear()
				cmbFunctionsGames.Items.Add("Show All")
				cmbFunctionsGames.Items.Add("Show Games without Refs.")
				cmbFunctionsGames.Items.Add("Show Games with inactive Refs.")
				cmbFunctionsGames.SelectedIndex = 0
			End If

			ILoadedGames = 1
		Catch ex As Exception
			MessageBox.Show("LoadSelectors Games Exception: " & ex.Message)
		End Try
	End Sub

End Class
