Imports System.ComponentModel
Imports GenSubs

Partial Class formMain
	Inherits System.Windows.Forms.Form

#Region "vars"
	Public bSendReminderEmailForce As Boolean
	Public IGameSelectorShift As Integer
	Public IAssSelectorShift As Integer
	Friend WithEvents tsmiPlayers As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiPlayersExcel As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiPlayersText As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiEmailPlayers As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiEmailPlayersExcel As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiEmailPlayersText As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiEmailPlayersCal As ToolStripMenuItem
	Friend WithEvents tsmiImportPlayers As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiImportPlayersAccess As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiImportPlayersExcel As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiImportPlayersText As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiQuickAdd As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiLeagues As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiLeaguesExcel As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiLeaguesText As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiViewLeagues As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmiCreatePlayers As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents VideosFormToolStripMenuItem As ToolStripMenuItem
	Public tblChapterToImport As DataTable

#End Region

#Region "Windows Form Designer generated code"
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents Timer1 As Timer
    Friend WithEvents OF1 As OpenFileDialog
    Friend WithEvents HP As HelpProvider
    Friend WithEvents stbMain As StatusBar
    Friend WithEvents pnlDBName As StatusBarPanel
    Friend WithEvents pnlDate As StatusBarPanel
    Friend WithEvents ilsMain As ImageList
    Friend WithEvents SF1 As SaveFileDialog
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbNew As ToolStripButton
    Friend WithEvents tsbOpen As ToolStripButton
    Friend WithEvents tsbSave As ToolStripButton
    Friend WithEvents PrintToolStripButton As ToolStripButton
    Friend WithEvents toolStripSeparator As ToolStripSeparator
    Friend WithEvents tsbHelp As ToolStripButton
    Friend WithEvents tsbExcelCurrentTab As ToolStripButton
    Friend WithEvents tsbExcelRefSch As ToolStripButton
    Friend WithEvents tsbExcelTeamSch As ToolStripButton
    Friend WithEvents tsbMailRefSch As ToolStripButton
    Friend WithEvents tsbMailTeamSch As ToolStripButton
    Friend WithEvents tsbListCurrentTab As ToolStripButton
    Friend WithEvents tsbShowListAllForm As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents tsmiFiles As ToolStripMenuItem
    Friend WithEvents tsmiExport As ToolStripMenuItem
    Friend WithEvents toolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tsmiTools As ToolStripMenuItem
    Friend WithEvents tsmiCreateTeams As ToolStripMenuItem
    Friend WithEvents tsmiCreateGames As ToolStripMenuItem
    Friend WithEvents tsmiHelp As ToolStripMenuItem
    Friend WithEvents tsmiHelpContents As ToolStripMenuItem
    Friend WithEvents tsmiHelpIndex As ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripSeparator10 As ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiProgram As ToolStripMenuItem
    Friend WithEvents tsmiProgramPreferences As ToolStripMenuItem
    Friend WithEvents tsmiExit As ToolStripMenuItem
    Friend WithEvents tsmiDatabase As ToolStripMenuItem
    Friend WithEvents tsmiCreateNewDB As ToolStripMenuItem
    Friend WithEvents tsmiOpenExistingDB As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents DatabasePreferencesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiRefSchedules As ToolStripMenuItem
    Friend WithEvents tsmiRefSchedulesExcel As ToolStripMenuItem
    Friend WithEvents tsmiTeamSchedules As ToolStripMenuItem
    Friend WithEvents tsmiRefSchedulesText As ToolStripMenuItem
    Friend WithEvents tsmiTeamSchedulesExcel As ToolStripMenuItem
    Friend WithEvents tsmiTeamSchedulesText As ToolStripMenuItem
    Friend WithEvents tsmiRefs As ToolStripMenuItem
    Friend WithEvents tsmiSchoolClubs As ToolStripMenuItem
    Friend WithEvents tsmiTeams As ToolStripMenuItem
    Friend WithEvents tsmiGames As ToolStripMenuItem
    Friend WithEvents tsmiRefsExcel As ToolStripMenuItem
    Friend WithEvents tsmiRefsText As ToolStripMenuItem
    Friend WithEvents tsmiSchClubsExcel As ToolStripMenuItem
    Friend WithEvents tsmiSchClubsText As ToolStripMenuItem
    Friend WithEvents tsmiTeamsExcel As ToolStripMenuItem
    Friend WithEvents tsmiTeamsText As ToolStripMenuItem
    Friend WithEvents tsmiGamesExcel As ToolStripMenuItem
    Friend WithEvents tsmiGamesText As ToolStripMenuItem
    Friend WithEvents tsmiImport As ToolStripMenuItem
    Friend WithEvents tsmiImportRefs As ToolStripMenuItem
    Friend WithEvents tsmiImportRefsAccess As ToolStripMenuItem
    Friend WithEvents tsmiImportRefsExcel As ToolStripMenuItem
    Friend WithEvents tsmiImportRefsText As ToolStripMenuItem
    Friend WithEvents tsmiViewVideos As ToolStripMenuItem
    Friend WithEvents tsmiToolBar As ToolStripMenuItem
    Friend WithEvents tsmiStatusBar As ToolStripMenuItem
    Friend WithEvents tsmiViewAllList As ToolStripMenuItem
    Friend WithEvents tsmiViewRefForm As ToolStripMenuItem
    Friend WithEvents tsmiViewSchoolClubs As ToolStripMenuItem
    Friend WithEvents tsmiViewTeams As ToolStripMenuItem
    Friend WithEvents tsmiViewGames As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents RefSchedulerWebPageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RefSchedulerOnlineViewerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmailRefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmailRefsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmailRefsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmailTeams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmailTeamsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmailTeamsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrintRefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrintRefsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrintRefsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrintTeams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrintTeamExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrintTeamText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrinterSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiImportSchools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSchoolsAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSchoolsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImportSchoolsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmailRefsInternetPasswords As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiVELLENIX As ToolStripMenuItem
    Friend WithEvents tsmiCurrentDatabase As ToolStripMenuItem
    Friend WithEvents tsmiSetAssignments As ToolStripMenuItem
    Friend WithEvents tsmiViewAssignments As ToolStripMenuItem
    Friend WithEvents tsmiAssignments As ToolStripMenuItem
    Friend WithEvents tsmiAssignmentsExcel As ToolStripMenuItem
    Friend WithEvents tsmiAssignmentsText As ToolStripMenuItem
    Friend WithEvents tsmiImportGames As ToolStripMenuItem
    Friend WithEvents tsmiImportGamesExcel As ToolStripMenuItem
    Friend WithEvents tsmiImportGamesAccess As ToolStripMenuItem
    Friend WithEvents tsmiImportGamesText As ToolStripMenuItem
    Friend WithEvents tsmiImportTeams As ToolStripMenuItem
    Friend WithEvents tsmiImportTeamsExcel As ToolStripMenuItem
    Friend WithEvents tsmiImportTeamsText As ToolStripMenuItem
    Friend WithEvents tsmiImportAssignments As ToolStripMenuItem
    Friend WithEvents tsmiImportAssignmentsExcel As ToolStripMenuItem
    Friend WithEvents tsmiImportAssignmentsText As ToolStripMenuItem
    Friend WithEvents TmrReminderEmail As Timer
    Friend WithEvents CheckSendReminderEmailsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiCaledar As ToolStripMenuItem
    Friend WithEvents tsbCalendar As ToolStripButton
    Friend WithEvents tsmiRefSchedulesCal As ToolStripMenuItem
    Friend WithEvents tsmiTeamSchedulesCal As ToolStripMenuItem
    Friend WithEvents tsmiEmailRefsCal As ToolStripMenuItem
    Friend WithEvents tsmiEmailTeamsCal As ToolStripMenuItem
    Friend WithEvents tsmiPrintRefsCal As ToolStripMenuItem
    Friend WithEvents tsmiPrintTeamCal As ToolStripMenuItem
    Friend WithEvents tsmiGroupEmail As ToolStripMenuItem
    Friend WithEvents tsmiChapters As ToolStripMenuItem
    Friend WithEvents tsmiViewSites As ToolStripMenuItem
    Friend WithEvents tsmiSites As ToolStripMenuItem
    Friend WithEvents tsmiSitesExcel As ToolStripMenuItem
    Friend WithEvents tsmiSitesText As ToolStripMenuItem
    Friend WithEvents tsmiImportSites As ToolStripMenuItem
    Friend WithEvents tsmiImportSitesExcel As ToolStripMenuItem
    Friend WithEvents tsmiImportSitesText As ToolStripMenuItem
    Friend WithEvents tsmiOpenSSDB As ToolStripMenuItem
    Friend WithEvents tsmiImportChapter As ToolStripMenuItem
    Friend WithEvents tsmiImportChapterAccess As ToolStripMenuItem
    Friend WithEvents tsmiImportChapterSS As ToolStripMenuItem
    Friend WithEvents tsmiSiteSchedules As ToolStripMenuItem
    Friend WithEvents tsmiSiteSchedulesExcel As ToolStripMenuItem
    Friend WithEvents tsmiSiteSchedulesText As ToolStripMenuItem
    Friend WithEvents tsmiSiteSchedulesCal As ToolStripMenuItem
    Friend WithEvents tsmiEmailSites As ToolStripMenuItem
    Friend WithEvents tsmiEmailSitesExcel As ToolStripMenuItem
    Friend WithEvents tsmiEmailSitesText As ToolStripMenuItem
    Friend WithEvents tsmiEmailSitesCal As ToolStripMenuItem
    Friend WithEvents tsmiPrintSites As ToolStripMenuItem
    Friend WithEvents tsmiPrintSiteExcel As ToolStripMenuItem
    Friend WithEvents tsmiPrintSiteText As ToolStripMenuItem
    Friend WithEvents tsmiPrintSiteCal As ToolStripMenuItem
    Friend WithEvents tsbExcelSiteSch As ToolStripButton
    Friend WithEvents tsbMailSiteSch As ToolStripButton
    Friend WithEvents tsmiImportTeamsAccess As ToolStripMenuItem
    Friend WithEvents tsmiImportSitesAccess As ToolStripMenuItem
    Friend WithEvents tsmiCreateNewSSDB As ToolStripMenuItem
    Friend WithEvents SetWebAnnouncementsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiDBStats As ToolStripMenuItem
    Friend WithEvents tsmiGameDates As ToolStripMenuItem
    Friend WithEvents ContactBraveLioToolStripMenuItem As ToolStripMenuItem
#End Region

End Class
