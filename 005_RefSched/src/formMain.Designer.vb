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




    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMain))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OF1 = New System.Windows.Forms.OpenFileDialog()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.stbMain = New System.Windows.Forms.StatusBar()
        Me.pnlDBName = New System.Windows.Forms.StatusBarPanel()
        Me.pnlDate = New System.Windows.Forms.StatusBarPanel()
        Me.ilsMain = New System.Windows.Forms.ImageList(Me.components)
        Me.SF1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShowListAllForm = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbListCurrentTab = New System.Windows.Forms.ToolStripButton()
        Me.tsbExcelCurrentTab = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCalendar = New System.Windows.Forms.ToolStripButton()
        Me.tsbExcelRefSch = New System.Windows.Forms.ToolStripButton()
        Me.tsbExcelTeamSch = New System.Windows.Forms.ToolStripButton()
        Me.tsbExcelSiteSch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMailRefSch = New System.Windows.Forms.ToolStripButton()
        Me.tsbMailTeamSch = New System.Windows.Forms.ToolStripButton()
        Me.tsbMailSiteSch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiProgramPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOpenExistingDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOpenSSDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCreateNewDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCreateNewSSDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChapters = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportRefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportRefsAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportRefsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportRefsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportSchools = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportSchoolsAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportSchoolsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportSchoolsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportTeams = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportTeamsAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportTeamsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportTeamsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportSites = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportSitesAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportSitesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportSitesText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportGames = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportGamesAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportGamesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportGamesText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportAssignments = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportAssignmentsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportAssignmentsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportPlayers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportPlayersAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportPlayersExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportPlayersText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportChapter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportChapterAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportChapterSS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DatabasePreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDBStats = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRefSchedules = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRefSchedulesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRefSchedulesText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRefSchedulesCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTeamSchedules = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTeamSchedulesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTeamSchedulesText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTeamSchedulesCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSiteSchedules = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSiteSchedulesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSiteSchedulesText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSiteSchedulesCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRefsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRefsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSchoolClubs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSchClubsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSchClubsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTeams = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTeamsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTeamsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLeagues = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLeaguesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLeaguesText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSites = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSitesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSitesText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGames = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGamesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGamesText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAssignments = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAssignmentsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAssignmentsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPlayers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPlayersExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPlayersText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailRefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailRefsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailRefsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailRefsCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailRefsInternetPasswords = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckSendReminderEmailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailTeams = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailTeamsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailTeamsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailTeamsCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailSites = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailSitesExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailSitesText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailSitesCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailPlayers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailPlayersExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailPlayersText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmailPlayersCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiVELLENIX = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCurrentDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintRefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintRefsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintRefsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintRefsCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintTeams = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintTeamExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintTeamText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintTeamCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintSites = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintSiteExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintSiteText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintSiteCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPrinterSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiViewVideos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewAllList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewRefForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewSchoolClubs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewLeagues = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewTeams = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewSites = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewGames = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewAssignments = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewPlayers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCaledar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiQuickAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCreateTeams = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCreateGames = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCreatePlayers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGameDates = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSetAssignments = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetWebAnnouncementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGroupEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefSchedulerWebPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefSchedulerOnlineViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactBraveLioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TmrReminderEmail = New System.Windows.Forms.Timer(Me.components)
        Me.VideosFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.pnlDBName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'HP
        '
        Me.HP.HelpNamespace = "C:\VELLENIX\Dev\RefSched\RefSchedHelp.chm"
        '
        'stbMain
        '
        Me.stbMain.Location = New System.Drawing.Point(0, 225)
        Me.stbMain.Name = "stbMain"
        Me.stbMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlDBName, Me.pnlDate})
        Me.stbMain.ShowPanels = True
        Me.stbMain.Size = New System.Drawing.Size(1089, 20)
        Me.stbMain.TabIndex = 1
        Me.stbMain.Text = "StatusBar1"
        '
        'pnlDBName
        '
        Me.pnlDBName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlDBName.Name = "pnlDBName"
        Me.pnlDBName.Width = 972
        '
        'pnlDate
        '
        Me.pnlDate.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.pnlDate.Name = "pnlDate"
        '
        'ilsMain
        '
        Me.ilsMain.ImageStream = CType(resources.GetObject("ilsMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsMain.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsMain.Images.SetKeyName(0, "")
        Me.ilsMain.Images.SetKeyName(1, "")
        Me.ilsMain.Images.SetKeyName(2, "")
        Me.ilsMain.Images.SetKeyName(3, "")
        Me.ilsMain.Images.SetKeyName(4, "")
        Me.ilsMain.Images.SetKeyName(5, "")
        Me.ilsMain.Images.SetKeyName(6, "Mail1616.ico")
        Me.ilsMain.Images.SetKeyName(7, "CLOCK02.ICO")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbOpen, Me.ToolStripSeparator1, Me.tsbShowListAllForm, Me.toolStripSeparator, Me.tsbListCurrentTab, Me.tsbExcelCurrentTab, Me.ToolStripSeparator2, Me.tsbCalendar, Me.tsbExcelRefSch, Me.tsbExcelTeamSch, Me.tsbExcelSiteSch, Me.ToolStripSeparator3, Me.tsbMailRefSch, Me.tsbMailTeamSch, Me.tsbMailSiteSch, Me.ToolStripSeparator4, Me.tsbHelp, Me.tsbSave, Me.PrintToolStripButton})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1089, 38)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNew
        '
        Me.tsbNew.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(35, 35)
        Me.tsbNew.Text = "&New"
        Me.tsbNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNew.ToolTipText = "Create New Database"
        '
        'tsbOpen
        '
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(40, 35)
        Me.tsbOpen.Text = "&Open"
        Me.tsbOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbOpen.ToolTipText = "Open Database"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'tsbShowListAllForm
        '
        Me.tsbShowListAllForm.Image = CType(resources.GetObject("tsbShowListAllForm.Image"), System.Drawing.Image)
        Me.tsbShowListAllForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowListAllForm.Name = "tsbShowListAllForm"
        Me.tsbShowListAllForm.Size = New System.Drawing.Size(36, 35)
        Me.tsbShowListAllForm.Text = "View"
        Me.tsbShowListAllForm.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbShowListAllForm.ToolTipText = "Show and Refresh All List Form Grids and Item Lists"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 38)
        '
        'tsbListCurrentTab
        '
        Me.tsbListCurrentTab.Image = CType(resources.GetObject("tsbListCurrentTab.Image"), System.Drawing.Image)
        Me.tsbListCurrentTab.ImageTransparentColor = System.Drawing.Color.Gray
        Me.tsbListCurrentTab.Name = "tsbListCurrentTab"
        Me.tsbListCurrentTab.Size = New System.Drawing.Size(47, 35)
        Me.tsbListCurrentTab.Text = "TabList"
        Me.tsbListCurrentTab.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbListCurrentTab.ToolTipText = "Export Current Tab's List to Text File"
        '
        'tsbExcelCurrentTab
        '
        Me.tsbExcelCurrentTab.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsbExcelCurrentTab.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelCurrentTab.Name = "tsbExcelCurrentTab"
        Me.tsbExcelCurrentTab.Size = New System.Drawing.Size(47, 35)
        Me.tsbExcelCurrentTab.Text = "TabList"
        Me.tsbExcelCurrentTab.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExcelCurrentTab.ToolTipText = "Export Current Tab's List to Excel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'tsbCalendar
        '
        Me.tsbCalendar.Image = CType(resources.GetObject("tsbCalendar.Image"), System.Drawing.Image)
        Me.tsbCalendar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCalendar.Name = "tsbCalendar"
        Me.tsbCalendar.Size = New System.Drawing.Size(58, 35)
        Me.tsbCalendar.Text = "Calendar"
        Me.tsbCalendar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCalendar.ToolTipText = "View Schedules in Calendar form"
        '
        'tsbExcelRefSch
        '
        Me.tsbExcelRefSch.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsbExcelRefSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelRefSch.Name = "tsbExcelRefSch"
        Me.tsbExcelRefSch.Size = New System.Drawing.Size(79, 35)
        Me.tsbExcelRefSch.Text = "Ref Schedule"
        Me.tsbExcelRefSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExcelRefSch.ToolTipText = "Export Ref Schedules to Excel Files"
        '
        'tsbExcelTeamSch
        '
        Me.tsbExcelTeamSch.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsbExcelTeamSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelTeamSch.Name = "tsbExcelTeamSch"
        Me.tsbExcelTeamSch.Size = New System.Drawing.Size(90, 35)
        Me.tsbExcelTeamSch.Text = "Team Schedule"
        Me.tsbExcelTeamSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExcelTeamSch.ToolTipText = "Export Team Schedules to Excel Files"
        '
        'tsbExcelSiteSch
        '
        Me.tsbExcelSiteSch.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsbExcelSiteSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelSiteSch.Name = "tsbExcelSiteSch"
        Me.tsbExcelSiteSch.Size = New System.Drawing.Size(81, 35)
        Me.tsbExcelSiteSch.Text = "Site Schedule"
        Me.tsbExcelSiteSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExcelSiteSch.ToolTipText = "Export Site Schedules to Excel Files"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'tsbMailRefSch
        '
        Me.tsbMailRefSch.Image = CType(resources.GetObject("tsbMailRefSch.Image"), System.Drawing.Image)
        Me.tsbMailRefSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMailRefSch.Name = "tsbMailRefSch"
        Me.tsbMailRefSch.Size = New System.Drawing.Size(79, 35)
        Me.tsbMailRefSch.Text = "Ref Schedule"
        Me.tsbMailRefSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbMailRefSch.ToolTipText = "Mail Excel Ref Schedules to Refs"
        '
        'tsbMailTeamSch
        '
        Me.tsbMailTeamSch.Image = Global.RefSched.My.Resources.Resources.NewMessageHS
        Me.tsbMailTeamSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMailTeamSch.Name = "tsbMailTeamSch"
        Me.tsbMailTeamSch.Size = New System.Drawing.Size(90, 35)
        Me.tsbMailTeamSch.Text = "Team Schedule"
        Me.tsbMailTeamSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbMailTeamSch.ToolTipText = "Mail Excel Team Schedules to Coaches"
        '
        'tsbMailSiteSch
        '
        Me.tsbMailSiteSch.Image = Global.RefSched.My.Resources.Resources.NewMessageHS
        Me.tsbMailSiteSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMailSiteSch.Name = "tsbMailSiteSch"
        Me.tsbMailSiteSch.Size = New System.Drawing.Size(81, 35)
        Me.tsbMailSiteSch.Text = "Site Schedule"
        Me.tsbMailSiteSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbMailSiteSch.ToolTipText = "Mail Excel Site Schedules to ADs (or General GameSite Manager)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 38)
        '
        'tsbHelp
        '
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(36, 35)
        Me.tsbHelp.Text = "He&lp"
        Me.tsbHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbHelp.ToolTipText = "Show Ref Sheduler Help"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(23, 35)
        Me.tsbSave.Text = "&Save"
        Me.tsbSave.Visible = False
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 35)
        Me.PrintToolStripButton.Text = "&Print"
        Me.PrintToolStripButton.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiProgram, Me.tsmiDatabase, Me.tsmiFiles, Me.tsmiViewVideos, Me.tsmiTools, Me.tsmiHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1089, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiProgram
        '
        Me.tsmiProgram.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiProgramPreferences, Me.tsmiExit})
        Me.tsmiProgram.Name = "tsmiProgram"
        Me.tsmiProgram.Size = New System.Drawing.Size(65, 20)
        Me.tsmiProgram.Text = "&Program"
        Me.tsmiProgram.ToolTipText = "Program Options"
        '
        'tsmiProgramPreferences
        '
        Me.tsmiProgramPreferences.Image = Global.RefSched.My.Resources.Resources.PropertiesHS
        Me.tsmiProgramPreferences.Name = "tsmiProgramPreferences"
        Me.tsmiProgramPreferences.Size = New System.Drawing.Size(193, 22)
        Me.tsmiProgramPreferences.Text = "&Program Preferences..."
        Me.tsmiProgramPreferences.ToolTipText = "Preferences for the Ref Scheduler Windows Application"
        '
        'tsmiExit
        '
        Me.tsmiExit.Image = Global.RefSched.My.Resources.Resources.DeleteHS
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(193, 22)
        Me.tsmiExit.Text = "&Exit"
        Me.tsmiExit.ToolTipText = "Exit Ref Scheduler Application"
        '
        'tsmiDatabase
        '
        Me.tsmiDatabase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOpenExistingDB, Me.tsmiOpenSSDB, Me.tsmiCreateNewDB, Me.tsmiCreateNewSSDB, Me.tsmiChapters, Me.tsmiImport, Me.ToolStripMenuItem1, Me.DatabasePreferencesToolStripMenuItem, Me.tsmiDBStats})
        Me.tsmiDatabase.Name = "tsmiDatabase"
        Me.tsmiDatabase.Size = New System.Drawing.Size(67, 20)
        Me.tsmiDatabase.Text = "&Database"
        Me.tsmiDatabase.ToolTipText = "Database Options"
        '
        'tsmiOpenExistingDB
        '
        Me.tsmiOpenExistingDB.Image = CType(resources.GetObject("tsmiOpenExistingDB.Image"), System.Drawing.Image)
        Me.tsmiOpenExistingDB.Name = "tsmiOpenExistingDB"
        Me.tsmiOpenExistingDB.Size = New System.Drawing.Size(261, 22)
        Me.tsmiOpenExistingDB.Text = "&Open Existing Access Database..."
        Me.tsmiOpenExistingDB.ToolTipText = "Open an existing Ref Scheduler Access database"
        '
        'tsmiOpenSSDB
        '
        Me.tsmiOpenSSDB.Enabled = False
        Me.tsmiOpenSSDB.Image = Global.RefSched.My.Resources.Resources.Open
        Me.tsmiOpenSSDB.Name = "tsmiOpenSSDB"
        Me.tsmiOpenSSDB.Size = New System.Drawing.Size(261, 22)
        Me.tsmiOpenSSDB.Text = "Open Existing Sql Server Database..."
        Me.tsmiOpenSSDB.ToolTipText = "Open an existing Ref Scheduler Sql Server database"
        '
        'tsmiCreateNewDB
        '
        Me.tsmiCreateNewDB.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiCreateNewDB.Name = "tsmiCreateNewDB"
        Me.tsmiCreateNewDB.Size = New System.Drawing.Size(261, 22)
        Me.tsmiCreateNewDB.Text = "&Create New Access Database..."
        Me.tsmiCreateNewDB.ToolTipText = "Create a New Ref Scheduler Access database"
        '
        'tsmiCreateNewSSDB
        '
        Me.tsmiCreateNewSSDB.Enabled = False
        Me.tsmiCreateNewSSDB.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiCreateNewSSDB.Name = "tsmiCreateNewSSDB"
        Me.tsmiCreateNewSSDB.Size = New System.Drawing.Size(261, 22)
        Me.tsmiCreateNewSSDB.Text = "Create New Sql Server Database..."
        Me.tsmiCreateNewSSDB.ToolTipText = "Create a New Ref Scheduler Sql Server database"
        '
        'tsmiChapters
        '
        Me.tsmiChapters.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB1
        Me.tsmiChapters.Name = "tsmiChapters"
        Me.tsmiChapters.Size = New System.Drawing.Size(261, 22)
        Me.tsmiChapters.Text = "Chapters..."
        Me.tsmiChapters.ToolTipText = "Manage Chapters  (Sub Databases)"
        '
        'tsmiImport
        '
        Me.tsmiImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportRefs, Me.tsmiImportSchools, Me.tsmiImportTeams, Me.tsmiImportSites, Me.tsmiImportGames, Me.tsmiImportAssignments, Me.tsmiImportPlayers, Me.tsmiImportChapter})
        Me.tsmiImport.Image = CType(resources.GetObject("tsmiImport.Image"), System.Drawing.Image)
        Me.tsmiImport.Name = "tsmiImport"
        Me.tsmiImport.Size = New System.Drawing.Size(261, 22)
        Me.tsmiImport.Text = "&Import"
        '
        'tsmiImportRefs
        '
        Me.tsmiImportRefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportRefsAccess, Me.tsmiImportRefsExcel, Me.tsmiImportRefsText})
        Me.tsmiImportRefs.Image = Global.RefSched.My.Resources.Resources.Ref
        Me.tsmiImportRefs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiImportRefs.Name = "tsmiImportRefs"
        Me.tsmiImportRefs.Size = New System.Drawing.Size(183, 22)
        Me.tsmiImportRefs.Text = "&Refs"
        '
        'tsmiImportRefsAccess
        '
        Me.tsmiImportRefsAccess.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportRefsAccess.Name = "tsmiImportRefsAccess"
        Me.tsmiImportRefsAccess.Size = New System.Drawing.Size(220, 22)
        Me.tsmiImportRefsAccess.Text = "From an &Access Database ..."
        Me.tsmiImportRefsAccess.ToolTipText = "Import a list of Refs to current database from another Ref Scheduler database"
        '
        'tsmiImportRefsExcel
        '
        Me.tsmiImportRefsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportRefsExcel.Name = "tsmiImportRefsExcel"
        Me.tsmiImportRefsExcel.Size = New System.Drawing.Size(220, 22)
        Me.tsmiImportRefsExcel.Text = "From an &Excel file..."
        Me.tsmiImportRefsExcel.ToolTipText = "Import a list of Refs to current database from an Excel File"
        '
        'tsmiImportRefsText
        '
        Me.tsmiImportRefsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportRefsText.Name = "tsmiImportRefsText"
        Me.tsmiImportRefsText.Size = New System.Drawing.Size(220, 22)
        Me.tsmiImportRefsText.Text = "From a Text file..."
        Me.tsmiImportRefsText.ToolTipText = "Import a list of Refs to current database from a Text File"
        '
        'tsmiImportSchools
        '
        Me.tsmiImportSchools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportSchoolsAccess, Me.tsmiImportSchoolsExcel, Me.tsmiImportSchoolsText})
        Me.tsmiImportSchools.Image = Global.RefSched.My.Resources.Resources.School
        Me.tsmiImportSchools.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiImportSchools.Name = "tsmiImportSchools"
        Me.tsmiImportSchools.Size = New System.Drawing.Size(183, 22)
        Me.tsmiImportSchools.Text = "School/Club/Groups"
        '
        'tsmiImportSchoolsAccess
        '
        Me.tsmiImportSchoolsAccess.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportSchoolsAccess.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiImportSchoolsAccess.Name = "tsmiImportSchoolsAccess"
        Me.tsmiImportSchoolsAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSchoolsAccess.Text = "From an Access Database..."
        Me.tsmiImportSchoolsAccess.ToolTipText = "Import a list of School/Club/Groups to current database from another Ref Schedule" &
    "r database"
        '
        'tsmiImportSchoolsExcel
        '
        Me.tsmiImportSchoolsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportSchoolsExcel.Name = "tsmiImportSchoolsExcel"
        Me.tsmiImportSchoolsExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSchoolsExcel.Text = "From an Excel File..."
        Me.tsmiImportSchoolsExcel.ToolTipText = "Import a list of School/Club/Groups to current database from an Excel File"
        '
        'tsmiImportSchoolsText
        '
        Me.tsmiImportSchoolsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportSchoolsText.Name = "tsmiImportSchoolsText"
        Me.tsmiImportSchoolsText.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSchoolsText.Text = "From a Text File..."
        Me.tsmiImportSchoolsText.ToolTipText = "Import a list of School/Club/Groups to current database from a Text File"
        '
        'tsmiImportTeams
        '
        Me.tsmiImportTeams.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportTeamsAccess, Me.tsmiImportTeamsExcel, Me.tsmiImportTeamsText})
        Me.tsmiImportTeams.Image = Global.RefSched.My.Resources.Resources.Teams
        Me.tsmiImportTeams.Name = "tsmiImportTeams"
        Me.tsmiImportTeams.Size = New System.Drawing.Size(183, 22)
        Me.tsmiImportTeams.Text = "Teams"
        '
        'tsmiImportTeamsAccess
        '
        Me.tsmiImportTeamsAccess.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportTeamsAccess.Name = "tsmiImportTeamsAccess"
        Me.tsmiImportTeamsAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportTeamsAccess.Text = "From an Access Database..."
        '
        'tsmiImportTeamsExcel
        '
        Me.tsmiImportTeamsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportTeamsExcel.Name = "tsmiImportTeamsExcel"
        Me.tsmiImportTeamsExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportTeamsExcel.Text = "From an Excel File..."
        '
        'tsmiImportTeamsText
        '
        Me.tsmiImportTeamsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportTeamsText.Name = "tsmiImportTeamsText"
        Me.tsmiImportTeamsText.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportTeamsText.Text = "From a Text File..."
        '
        'tsmiImportSites
        '
        Me.tsmiImportSites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportSitesAccess, Me.tsmiImportSitesExcel, Me.tsmiImportSitesText})
        Me.tsmiImportSites.Image = Global.RefSched.My.Resources.Resources.Field
        Me.tsmiImportSites.Name = "tsmiImportSites"
        Me.tsmiImportSites.Size = New System.Drawing.Size(183, 22)
        Me.tsmiImportSites.Text = "Sites"
        '
        'tsmiImportSitesAccess
        '
        Me.tsmiImportSitesAccess.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportSitesAccess.Name = "tsmiImportSitesAccess"
        Me.tsmiImportSitesAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSitesAccess.Text = "From an Access Database..."
        '
        'tsmiImportSitesExcel
        '
        Me.tsmiImportSitesExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportSitesExcel.Name = "tsmiImportSitesExcel"
        Me.tsmiImportSitesExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSitesExcel.Text = "From an Excel File..."
        '
        'tsmiImportSitesText
        '
        Me.tsmiImportSitesText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportSitesText.Name = "tsmiImportSitesText"
        Me.tsmiImportSitesText.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSitesText.Text = "From a Text File..."
        '
        'tsmiImportGames
        '
        Me.tsmiImportGames.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportGamesAccess, Me.tsmiImportGamesExcel, Me.tsmiImportGamesText})
        Me.tsmiImportGames.Image = Global.RefSched.My.Resources.Resources.Game
        Me.tsmiImportGames.Name = "tsmiImportGames"
        Me.tsmiImportGames.Size = New System.Drawing.Size(183, 22)
        Me.tsmiImportGames.Text = "Games"
        '
        'tsmiImportGamesAccess
        '
        Me.tsmiImportGamesAccess.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportGamesAccess.Name = "tsmiImportGamesAccess"
        Me.tsmiImportGamesAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportGamesAccess.Text = "From an &Access Database..."
        '
        'tsmiImportGamesExcel
        '
        Me.tsmiImportGamesExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportGamesExcel.Name = "tsmiImportGamesExcel"
        Me.tsmiImportGamesExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportGamesExcel.Text = "From an &Excel File..."
        Me.tsmiImportGamesExcel.ToolTipText = "Import a list of Games to current database from an Excel File"
        '
        'tsmiImportGamesText
        '
        Me.tsmiImportGamesText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportGamesText.Name = "tsmiImportGamesText"
        Me.tsmiImportGamesText.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportGamesText.Text = "From a &Text File..."
        Me.tsmiImportGamesText.ToolTipText = "Import a list of Games to current database from a Text File"
        '
        'tsmiImportAssignments
        '
        Me.tsmiImportAssignments.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportAssignmentsExcel, Me.tsmiImportAssignmentsText})
        Me.tsmiImportAssignments.Image = Global.RefSched.My.Resources.Resources.Assignment
        Me.tsmiImportAssignments.Name = "tsmiImportAssignments"
        Me.tsmiImportAssignments.Size = New System.Drawing.Size(183, 22)
        Me.tsmiImportAssignments.Text = "Assignments"
        '
        'tsmiImportAssignmentsExcel
        '
        Me.tsmiImportAssignmentsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportAssignmentsExcel.Name = "tsmiImportAssignmentsExcel"
        Me.tsmiImportAssignmentsExcel.Size = New System.Drawing.Size(178, 22)
        Me.tsmiImportAssignmentsExcel.Text = "From an Excel File..."
        Me.tsmiImportAssignmentsExcel.ToolTipText = "Import a list of Assignments to current database from an Excel File"
        '
        'tsmiImportAssignmentsText
        '
        Me.tsmiImportAssignmentsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportAssignmentsText.Name = "tsmiImportAssignmentsText"
        Me.tsmiImportAssignmentsText.Size = New System.Drawing.Size(178, 22)
        Me.tsmiImportAssignmentsText.Text = "From a Text File..."
        Me.tsmiImportAssignmentsText.ToolTipText = "Import a list of Assignments to current database from a Text File"
        '
        'tsmiImportPlayers
        '
        Me.tsmiImportPlayers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportPlayersAccess, Me.tsmiImportPlayersExcel, Me.tsmiImportPlayersText})
        Me.tsmiImportPlayers.Image = Global.RefSched.My.Resources.Resources.Players
        Me.tsmiImportPlayers.Name = "tsmiImportPlayers"
        Me.tsmiImportPlayers.Size = New System.Drawing.Size(183, 22)
        Me.tsmiImportPlayers.Text = "Players"
        '
        'tsmiImportPlayersAccess
        '
        Me.tsmiImportPlayersAccess.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportPlayersAccess.Name = "tsmiImportPlayersAccess"
        Me.tsmiImportPlayersAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportPlayersAccess.Text = "From an Access Database..."
        '
        'tsmiImportPlayersExcel
        '
        Me.tsmiImportPlayersExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportPlayersExcel.Name = "tsmiImportPlayersExcel"
        Me.tsmiImportPlayersExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportPlayersExcel.Text = "From an Excel File..."
        '
        'tsmiImportPlayersText
        '
        Me.tsmiImportPlayersText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportPlayersText.Name = "tsmiImportPlayersText"
        Me.tsmiImportPlayersText.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportPlayersText.Text = "From a Text File..."
        '
        'tsmiImportChapter
        '
        Me.tsmiImportChapter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportChapterAccess, Me.tsmiImportChapterSS})
        Me.tsmiImportChapter.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportChapter.Name = "tsmiImportChapter"
        Me.tsmiImportChapter.Size = New System.Drawing.Size(183, 22)
        Me.tsmiImportChapter.Text = "Chapter"
        '
        'tsmiImportChapterAccess
        '
        Me.tsmiImportChapterAccess.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportChapterAccess.Name = "tsmiImportChapterAccess"
        Me.tsmiImportChapterAccess.Size = New System.Drawing.Size(225, 22)
        Me.tsmiImportChapterAccess.Text = "From an Access Database..."
        '
        'tsmiImportChapterSS
        '
        Me.tsmiImportChapterSS.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportChapterSS.Name = "tsmiImportChapterSS"
        Me.tsmiImportChapterSS.Size = New System.Drawing.Size(225, 22)
        Me.tsmiImportChapterSS.Text = "From a Sql Server Database..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(258, 6)
        '
        'DatabasePreferencesToolStripMenuItem
        '
        Me.DatabasePreferencesToolStripMenuItem.Image = Global.RefSched.My.Resources.Resources.PropertiesHS
        Me.DatabasePreferencesToolStripMenuItem.Name = "DatabasePreferencesToolStripMenuItem"
        Me.DatabasePreferencesToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.DatabasePreferencesToolStripMenuItem.Text = "Database Chapter &Preferences..."
        Me.DatabasePreferencesToolStripMenuItem.ToolTipText = "Preferences for current Ref Scheduler database"
        '
        'tsmiDBStats
        '
        Me.tsmiDBStats.Image = Global.RefSched.My.Resources.Resources.ActualSizeHS
        Me.tsmiDBStats.Name = "tsmiDBStats"
        Me.tsmiDBStats.Size = New System.Drawing.Size(261, 22)
        Me.tsmiDBStats.Text = "Database &Stats..."
        Me.tsmiDBStats.ToolTipText = "Show Database Count Statistics"
        '
        'tsmiFiles
        '
        Me.tsmiFiles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExport, Me.tsmiEmail, Me.tsmiPrint, Me.toolStripSeparator6, Me.tsmiPrinterSetup, Me.ToolStripMenuItem4})
        Me.tsmiFiles.Name = "tsmiFiles"
        Me.tsmiFiles.Size = New System.Drawing.Size(42, 20)
        Me.tsmiFiles.Text = "&Files"
        Me.tsmiFiles.ToolTipText = "Schedules and Lists"
        '
        'tsmiExport
        '
        Me.tsmiExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRefSchedules, Me.tsmiTeamSchedules, Me.tsmiSiteSchedules, Me.tsmiRefs, Me.tsmiSchoolClubs, Me.tsmiTeams, Me.tsmiLeagues, Me.tsmiSites, Me.tsmiGames, Me.tsmiAssignments, Me.tsmiPlayers})
        Me.tsmiExport.Image = CType(resources.GetObject("tsmiExport.Image"), System.Drawing.Image)
        Me.tsmiExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiExport.Name = "tsmiExport"
        Me.tsmiExport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmiExport.Size = New System.Drawing.Size(151, 22)
        Me.tsmiExport.Text = "&Export"
        '
        'tsmiRefSchedules
        '
        Me.tsmiRefSchedules.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRefSchedulesExcel, Me.tsmiRefSchedulesText, Me.tsmiRefSchedulesCal})
        Me.tsmiRefSchedules.Image = Global.RefSched.My.Resources.Resources.Ref
        Me.tsmiRefSchedules.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiRefSchedules.Name = "tsmiRefSchedules"
        Me.tsmiRefSchedules.Size = New System.Drawing.Size(183, 22)
        Me.tsmiRefSchedules.Text = "&Ref Schedules"
        '
        'tsmiRefSchedulesExcel
        '
        Me.tsmiRefSchedulesExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiRefSchedulesExcel.Name = "tsmiRefSchedulesExcel"
        Me.tsmiRefSchedulesExcel.Size = New System.Drawing.Size(171, 22)
        Me.tsmiRefSchedulesExcel.Text = "To &Excel Files..."
        Me.tsmiRefSchedulesExcel.ToolTipText = "Export selected Ref Schedules to Excel Files"
        '
        'tsmiRefSchedulesText
        '
        Me.tsmiRefSchedulesText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiRefSchedulesText.Name = "tsmiRefSchedulesText"
        Me.tsmiRefSchedulesText.Size = New System.Drawing.Size(171, 22)
        Me.tsmiRefSchedulesText.Text = "To &Text Files..."
        Me.tsmiRefSchedulesText.ToolTipText = "Export selected Ref Schedules to Text Files"
        '
        'tsmiRefSchedulesCal
        '
        Me.tsmiRefSchedulesCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiRefSchedulesCal.Name = "tsmiRefSchedulesCal"
        Me.tsmiRefSchedulesCal.Size = New System.Drawing.Size(171, 22)
        Me.tsmiRefSchedulesCal.Text = "To &Calendar Files..."
        Me.tsmiRefSchedulesCal.ToolTipText = "Export selected Ref Schedules to Calendar Files"
        '
        'tsmiTeamSchedules
        '
        Me.tsmiTeamSchedules.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiTeamSchedulesExcel, Me.tsmiTeamSchedulesText, Me.tsmiTeamSchedulesCal})
        Me.tsmiTeamSchedules.Image = Global.RefSched.My.Resources.Resources.Teams
        Me.tsmiTeamSchedules.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiTeamSchedules.Name = "tsmiTeamSchedules"
        Me.tsmiTeamSchedules.Size = New System.Drawing.Size(183, 22)
        Me.tsmiTeamSchedules.Text = "&Team Schedules"
        '
        'tsmiTeamSchedulesExcel
        '
        Me.tsmiTeamSchedulesExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiTeamSchedulesExcel.Name = "tsmiTeamSchedulesExcel"
        Me.tsmiTeamSchedulesExcel.Size = New System.Drawing.Size(171, 22)
        Me.tsmiTeamSchedulesExcel.Text = "To &Excel Files..."
        Me.tsmiTeamSchedulesExcel.ToolTipText = "Export selected Team Schedules to Excel Files"
        '
        'tsmiTeamSchedulesText
        '
        Me.tsmiTeamSchedulesText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiTeamSchedulesText.Name = "tsmiTeamSchedulesText"
        Me.tsmiTeamSchedulesText.Size = New System.Drawing.Size(171, 22)
        Me.tsmiTeamSchedulesText.Text = "To &Text Files..."
        Me.tsmiTeamSchedulesText.ToolTipText = "Export selected Team Schedules to Text Files"
        '
        'tsmiTeamSchedulesCal
        '
        Me.tsmiTeamSchedulesCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiTeamSchedulesCal.Name = "tsmiTeamSchedulesCal"
        Me.tsmiTeamSchedulesCal.Size = New System.Drawing.Size(171, 22)
        Me.tsmiTeamSchedulesCal.Text = "To &Calendar Files..."
        Me.tsmiTeamSchedulesCal.ToolTipText = "Export selected Team Schedules to Calendar Files"
        '
        'tsmiSiteSchedules
        '
        Me.tsmiSiteSchedules.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSiteSchedulesExcel, Me.tsmiSiteSchedulesText, Me.tsmiSiteSchedulesCal})
        Me.tsmiSiteSchedules.Image = Global.RefSched.My.Resources.Resources.Field
        Me.tsmiSiteSchedules.Name = "tsmiSiteSchedules"
        Me.tsmiSiteSchedules.Size = New System.Drawing.Size(183, 22)
        Me.tsmiSiteSchedules.Text = "&Site Schedules"
        '
        'tsmiSiteSchedulesExcel
        '
        Me.tsmiSiteSchedulesExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiSiteSchedulesExcel.Name = "tsmiSiteSchedulesExcel"
        Me.tsmiSiteSchedulesExcel.Size = New System.Drawing.Size(171, 22)
        Me.tsmiSiteSchedulesExcel.Text = "To Excel Files..."
        Me.tsmiSiteSchedulesExcel.ToolTipText = "Export selected Site Schedules to Excel Files"
        '
        'tsmiSiteSchedulesText
        '
        Me.tsmiSiteSchedulesText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiSiteSchedulesText.Name = "tsmiSiteSchedulesText"
        Me.tsmiSiteSchedulesText.Size = New System.Drawing.Size(171, 22)
        Me.tsmiSiteSchedulesText.Text = "To Text Files..."
        Me.tsmiSiteSchedulesText.ToolTipText = "Export selected Site Schedules to Text Files"
        '
        'tsmiSiteSchedulesCal
        '
        Me.tsmiSiteSchedulesCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiSiteSchedulesCal.Name = "tsmiSiteSchedulesCal"
        Me.tsmiSiteSchedulesCal.Size = New System.Drawing.Size(171, 22)
        Me.tsmiSiteSchedulesCal.Text = "To &Calendar Files..."
        Me.tsmiSiteSchedulesCal.ToolTipText = "Export selected Site Schedules to Calendar Files"
        '
        'tsmiRefs
        '
        Me.tsmiRefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRefsExcel, Me.tsmiRefsText})
        Me.tsmiRefs.Image = Global.RefSched.My.Resources.Resources.Ref
        Me.tsmiRefs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiRefs.Name = "tsmiRefs"
        Me.tsmiRefs.Size = New System.Drawing.Size(183, 22)
        Me.tsmiRefs.Text = "&Refs"
        '
        'tsmiRefsExcel
        '
        Me.tsmiRefsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiRefsExcel.Name = "tsmiRefsExcel"
        Me.tsmiRefsExcel.Size = New System.Drawing.Size(140, 22)
        Me.tsmiRefsExcel.Text = "To &Excel..."
        Me.tsmiRefsExcel.ToolTipText = "Export Ref List to Excel"
        '
        'tsmiRefsText
        '
        Me.tsmiRefsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiRefsText.Name = "tsmiRefsText"
        Me.tsmiRefsText.Size = New System.Drawing.Size(140, 22)
        Me.tsmiRefsText.Text = "To &Text File..."
        Me.tsmiRefsText.ToolTipText = "Export Ref List to Text File"
        '
        'tsmiSchoolClubs
        '
        Me.tsmiSchoolClubs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSchClubsExcel, Me.tsmiSchClubsText})
        Me.tsmiSchoolClubs.Image = Global.RefSched.My.Resources.Resources.School
        Me.tsmiSchoolClubs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiSchoolClubs.Name = "tsmiSchoolClubs"
        Me.tsmiSchoolClubs.Size = New System.Drawing.Size(183, 22)
        Me.tsmiSchoolClubs.Text = "&School/Club/Groups"
        '
        'tsmiSchClubsExcel
        '
        Me.tsmiSchClubsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiSchClubsExcel.Name = "tsmiSchClubsExcel"
        Me.tsmiSchClubsExcel.Size = New System.Drawing.Size(140, 22)
        Me.tsmiSchClubsExcel.Text = "To &Excel..."
        Me.tsmiSchClubsExcel.ToolTipText = "Export School/Club/Group List to Excel"
        '
        'tsmiSchClubsText
        '
        Me.tsmiSchClubsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiSchClubsText.Name = "tsmiSchClubsText"
        Me.tsmiSchClubsText.Size = New System.Drawing.Size(140, 22)
        Me.tsmiSchClubsText.Text = "To &Text File..."
        Me.tsmiSchClubsText.ToolTipText = "Export School/Club/Group List to Text File"
        '
        'tsmiTeams
        '
        Me.tsmiTeams.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiTeamsExcel, Me.tsmiTeamsText})
        Me.tsmiTeams.Image = Global.RefSched.My.Resources.Resources.Teams
        Me.tsmiTeams.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiTeams.Name = "tsmiTeams"
        Me.tsmiTeams.Size = New System.Drawing.Size(183, 22)
        Me.tsmiTeams.Text = "&Teams"
        '
        'tsmiTeamsExcel
        '
        Me.tsmiTeamsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiTeamsExcel.Name = "tsmiTeamsExcel"
        Me.tsmiTeamsExcel.Size = New System.Drawing.Size(140, 22)
        Me.tsmiTeamsExcel.Text = "To &Excel..."
        Me.tsmiTeamsExcel.ToolTipText = "Export Team List to Excel"
        '
        'tsmiTeamsText
        '
        Me.tsmiTeamsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiTeamsText.Name = "tsmiTeamsText"
        Me.tsmiTeamsText.Size = New System.Drawing.Size(140, 22)
        Me.tsmiTeamsText.Text = "To &Text File..."
        Me.tsmiTeamsText.ToolTipText = "Export Team List to Text File"
        '
        'tsmiLeagues
        '
        Me.tsmiLeagues.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLeaguesExcel, Me.tsmiLeaguesText})
        Me.tsmiLeagues.Image = Global.RefSched.My.Resources.Resources.League
        Me.tsmiLeagues.Name = "tsmiLeagues"
        Me.tsmiLeagues.Size = New System.Drawing.Size(183, 22)
        Me.tsmiLeagues.Text = "Leagues"
        '
        'tsmiLeaguesExcel
        '
        Me.tsmiLeaguesExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiLeaguesExcel.Name = "tsmiLeaguesExcel"
        Me.tsmiLeaguesExcel.Size = New System.Drawing.Size(101, 22)
        Me.tsmiLeaguesExcel.Text = "Excel"
        '
        'tsmiLeaguesText
        '
        Me.tsmiLeaguesText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiLeaguesText.Name = "tsmiLeaguesText"
        Me.tsmiLeaguesText.Size = New System.Drawing.Size(101, 22)
        Me.tsmiLeaguesText.Text = "Text"
        '
        'tsmiSites
        '
        Me.tsmiSites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSitesExcel, Me.tsmiSitesText})
        Me.tsmiSites.Image = Global.RefSched.My.Resources.Resources.Field
        Me.tsmiSites.Name = "tsmiSites"
        Me.tsmiSites.Size = New System.Drawing.Size(183, 22)
        Me.tsmiSites.Text = "S&ites"
        '
        'tsmiSitesExcel
        '
        Me.tsmiSitesExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiSitesExcel.Name = "tsmiSitesExcel"
        Me.tsmiSitesExcel.Size = New System.Drawing.Size(140, 22)
        Me.tsmiSitesExcel.Text = "To Excel..."
        '
        'tsmiSitesText
        '
        Me.tsmiSitesText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiSitesText.Name = "tsmiSitesText"
        Me.tsmiSitesText.Size = New System.Drawing.Size(140, 22)
        Me.tsmiSitesText.Text = "To Text File..."
        '
        'tsmiGames
        '
        Me.tsmiGames.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiGamesExcel, Me.tsmiGamesText})
        Me.tsmiGames.Image = Global.RefSched.My.Resources.Resources.Game
        Me.tsmiGames.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiGames.Name = "tsmiGames"
        Me.tsmiGames.Size = New System.Drawing.Size(183, 22)
        Me.tsmiGames.Text = "&Games"
        '
        'tsmiGamesExcel
        '
        Me.tsmiGamesExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiGamesExcel.Name = "tsmiGamesExcel"
        Me.tsmiGamesExcel.Size = New System.Drawing.Size(140, 22)
        Me.tsmiGamesExcel.Text = "To &Excel..."
        Me.tsmiGamesExcel.ToolTipText = "Export Game List to Excel"
        '
        'tsmiGamesText
        '
        Me.tsmiGamesText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiGamesText.Name = "tsmiGamesText"
        Me.tsmiGamesText.Size = New System.Drawing.Size(140, 22)
        Me.tsmiGamesText.Text = "To &Text File..."
        Me.tsmiGamesText.ToolTipText = "Export Game List to Text File"
        '
        'tsmiAssignments
        '
        Me.tsmiAssignments.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAssignmentsExcel, Me.tsmiAssignmentsText})
        Me.tsmiAssignments.Image = Global.RefSched.My.Resources.Resources.Assignment
        Me.tsmiAssignments.Name = "tsmiAssignments"
        Me.tsmiAssignments.Size = New System.Drawing.Size(183, 22)
        Me.tsmiAssignments.Text = "&Assignments"
        '
        'tsmiAssignmentsExcel
        '
        Me.tsmiAssignmentsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiAssignmentsExcel.Name = "tsmiAssignmentsExcel"
        Me.tsmiAssignmentsExcel.Size = New System.Drawing.Size(140, 22)
        Me.tsmiAssignmentsExcel.Text = "To Excel..."
        Me.tsmiAssignmentsExcel.ToolTipText = "Export Assignment List to Excel"
        '
        'tsmiAssignmentsText
        '
        Me.tsmiAssignmentsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiAssignmentsText.Name = "tsmiAssignmentsText"
        Me.tsmiAssignmentsText.Size = New System.Drawing.Size(140, 22)
        Me.tsmiAssignmentsText.Text = "To Text File..."
        Me.tsmiAssignmentsText.ToolTipText = "Export Assignment List to Text"
        '
        'tsmiPlayers
        '
        Me.tsmiPlayers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPlayersExcel, Me.tsmiPlayersText})
        Me.tsmiPlayers.Image = Global.RefSched.My.Resources.Resources.Players
        Me.tsmiPlayers.Name = "tsmiPlayers"
        Me.tsmiPlayers.Size = New System.Drawing.Size(183, 22)
        Me.tsmiPlayers.Text = "&Players"
        '
        'tsmiPlayersExcel
        '
        Me.tsmiPlayersExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiPlayersExcel.Name = "tsmiPlayersExcel"
        Me.tsmiPlayersExcel.Size = New System.Drawing.Size(140, 22)
        Me.tsmiPlayersExcel.Text = "To Excel..."
        '
        'tsmiPlayersText
        '
        Me.tsmiPlayersText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiPlayersText.Name = "tsmiPlayersText"
        Me.tsmiPlayersText.Size = New System.Drawing.Size(140, 22)
        Me.tsmiPlayersText.Text = "To Text File..."
        '
        'tsmiEmail
        '
        Me.tsmiEmail.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEmailRefs, Me.tsmiEmailTeams, Me.tsmiEmailSites, Me.tsmiEmailPlayers, Me.tsmiVELLENIX})
        Me.tsmiEmail.Image = Global.RefSched.My.Resources.Resources.NewMessageHS
        Me.tsmiEmail.Name = "tsmiEmail"
        Me.tsmiEmail.Size = New System.Drawing.Size(151, 22)
        Me.tsmiEmail.Text = "Email"
        '
        'tsmiEmailRefs
        '
        Me.tsmiEmailRefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEmailRefsExcel, Me.tsmiEmailRefsText, Me.tsmiEmailRefsCal, Me.tsmiEmailRefsInternetPasswords, Me.CheckSendReminderEmailsToolStripMenuItem})
        Me.tsmiEmailRefs.Image = Global.RefSched.My.Resources.Resources.Ref
        Me.tsmiEmailRefs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiEmailRefs.Name = "tsmiEmailRefs"
        Me.tsmiEmailRefs.Size = New System.Drawing.Size(226, 22)
        Me.tsmiEmailRefs.Text = "To &Refs"
        '
        'tsmiEmailRefsExcel
        '
        Me.tsmiEmailRefsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiEmailRefsExcel.Name = "tsmiEmailRefsExcel"
        Me.tsmiEmailRefsExcel.Size = New System.Drawing.Size(250, 22)
        Me.tsmiEmailRefsExcel.Text = "&Excel Schedule Files..."
        Me.tsmiEmailRefsExcel.ToolTipText = "Email each selected Ref their own Excel Schedule"
        '
        'tsmiEmailRefsText
        '
        Me.tsmiEmailRefsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiEmailRefsText.Name = "tsmiEmailRefsText"
        Me.tsmiEmailRefsText.Size = New System.Drawing.Size(250, 22)
        Me.tsmiEmailRefsText.Text = "&Text Schedule Files..."
        Me.tsmiEmailRefsText.ToolTipText = "Email each selected Ref their own Text Schedule"
        '
        'tsmiEmailRefsCal
        '
        Me.tsmiEmailRefsCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiEmailRefsCal.Name = "tsmiEmailRefsCal"
        Me.tsmiEmailRefsCal.Size = New System.Drawing.Size(250, 22)
        Me.tsmiEmailRefsCal.Text = "&Calendar Schedule Files..."
        Me.tsmiEmailRefsCal.ToolTipText = "Email each selected Ref their own Calendar Schedule"
        '
        'tsmiEmailRefsInternetPasswords
        '
        Me.tsmiEmailRefsInternetPasswords.Image = CType(resources.GetObject("tsmiEmailRefsInternetPasswords.Image"), System.Drawing.Image)
        Me.tsmiEmailRefsInternetPasswords.Name = "tsmiEmailRefsInternetPasswords"
        Me.tsmiEmailRefsInternetPasswords.Size = New System.Drawing.Size(250, 22)
        Me.tsmiEmailRefsInternetPasswords.Text = "Internet Passwords..."
        Me.tsmiEmailRefsInternetPasswords.ToolTipText = "Email each selected Ref their own Internet Password"
        '
        'CheckSendReminderEmailsToolStripMenuItem
        '
        Me.CheckSendReminderEmailsToolStripMenuItem.Image = Global.RefSched.My.Resources.Resources.BackgroundSoundHS
        Me.CheckSendReminderEmailsToolStripMenuItem.Name = "CheckSendReminderEmailsToolStripMenuItem"
        Me.CheckSendReminderEmailsToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.CheckSendReminderEmailsToolStripMenuItem.Text = "Check and Send Reminder Emails"
        Me.CheckSendReminderEmailsToolStripMenuItem.ToolTipText = "Initiates a Check and Send of Game Reminder Emails (if any found)"
        '
        'tsmiEmailTeams
        '
        Me.tsmiEmailTeams.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEmailTeamsExcel, Me.tsmiEmailTeamsText, Me.tsmiEmailTeamsCal})
        Me.tsmiEmailTeams.Image = Global.RefSched.My.Resources.Resources.Teams
        Me.tsmiEmailTeams.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiEmailTeams.Name = "tsmiEmailTeams"
        Me.tsmiEmailTeams.Size = New System.Drawing.Size(226, 22)
        Me.tsmiEmailTeams.Text = "To &Team Coaches"
        '
        'tsmiEmailTeamsExcel
        '
        Me.tsmiEmailTeamsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiEmailTeamsExcel.Name = "tsmiEmailTeamsExcel"
        Me.tsmiEmailTeamsExcel.Size = New System.Drawing.Size(238, 22)
        Me.tsmiEmailTeamsExcel.Text = "&Excel Team Schedule Files..."
        Me.tsmiEmailTeamsExcel.ToolTipText = "Email each selected Coach their own Team Excel Schedule"
        '
        'tsmiEmailTeamsText
        '
        Me.tsmiEmailTeamsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiEmailTeamsText.Name = "tsmiEmailTeamsText"
        Me.tsmiEmailTeamsText.Size = New System.Drawing.Size(238, 22)
        Me.tsmiEmailTeamsText.Text = "&Text Team Schedule Files..."
        Me.tsmiEmailTeamsText.ToolTipText = "Email each selected Coach their own Team Text Schedule"
        '
        'tsmiEmailTeamsCal
        '
        Me.tsmiEmailTeamsCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiEmailTeamsCal.Name = "tsmiEmailTeamsCal"
        Me.tsmiEmailTeamsCal.Size = New System.Drawing.Size(238, 22)
        Me.tsmiEmailTeamsCal.Text = "&Calendar Team Schedule Files..."
        Me.tsmiEmailTeamsCal.ToolTipText = "Email each selected Coach their own Team Calendar Schedule"
        '
        'tsmiEmailSites
        '
        Me.tsmiEmailSites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEmailSitesExcel, Me.tsmiEmailSitesText, Me.tsmiEmailSitesCal})
        Me.tsmiEmailSites.Image = Global.RefSched.My.Resources.Resources.Field
        Me.tsmiEmailSites.Name = "tsmiEmailSites"
        Me.tsmiEmailSites.Size = New System.Drawing.Size(226, 22)
        Me.tsmiEmailSites.Text = "To GameSite Managers (ADs)"
        '
        'tsmiEmailSitesExcel
        '
        Me.tsmiEmailSitesExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiEmailSitesExcel.Name = "tsmiEmailSitesExcel"
        Me.tsmiEmailSitesExcel.Size = New System.Drawing.Size(260, 22)
        Me.tsmiEmailSitesExcel.Text = "&Excel GameSite Schedule Files..."
        Me.tsmiEmailSitesExcel.ToolTipText = "Email each selected AD (or GameSite Manager) their GameSites Excel Schedules"
        '
        'tsmiEmailSitesText
        '
        Me.tsmiEmailSitesText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiEmailSitesText.Name = "tsmiEmailSitesText"
        Me.tsmiEmailSitesText.Size = New System.Drawing.Size(260, 22)
        Me.tsmiEmailSitesText.Text = "Text GameSite Schedule Files..."
        Me.tsmiEmailSitesText.ToolTipText = "Email each selected AD (or GameSite Manager) their GameSites Text Schedules"
        '
        'tsmiEmailSitesCal
        '
        Me.tsmiEmailSitesCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiEmailSitesCal.Name = "tsmiEmailSitesCal"
        Me.tsmiEmailSitesCal.Size = New System.Drawing.Size(260, 22)
        Me.tsmiEmailSitesCal.Text = "&Calendar GameSite Schedule Files..."
        Me.tsmiEmailSitesCal.ToolTipText = "Email each selected AD (or GameSite Manager) their GameSites Calendar Schedules"
        '
        'tsmiEmailPlayers
        '
        Me.tsmiEmailPlayers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEmailPlayersExcel, Me.tsmiEmailPlayersText, Me.tsmiEmailPlayersCal})
        Me.tsmiEmailPlayers.Image = Global.RefSched.My.Resources.Resources.Players
        Me.tsmiEmailPlayers.Name = "tsmiEmailPlayers"
        Me.tsmiEmailPlayers.Size = New System.Drawing.Size(226, 22)
        Me.tsmiEmailPlayers.Text = "To &Players"
        '
        'tsmiEmailPlayersExcel
        '
        Me.tsmiEmailPlayersExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiEmailPlayersExcel.Name = "tsmiEmailPlayersExcel"
        Me.tsmiEmailPlayersExcel.Size = New System.Drawing.Size(238, 22)
        Me.tsmiEmailPlayersExcel.Text = "&Excel Team Schedule Files..."
        '
        'tsmiEmailPlayersText
        '
        Me.tsmiEmailPlayersText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiEmailPlayersText.Name = "tsmiEmailPlayersText"
        Me.tsmiEmailPlayersText.Size = New System.Drawing.Size(238, 22)
        Me.tsmiEmailPlayersText.Text = "&Text Team Schedule Files..."
        '
        'tsmiEmailPlayersCal
        '
        Me.tsmiEmailPlayersCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiEmailPlayersCal.Name = "tsmiEmailPlayersCal"
        Me.tsmiEmailPlayersCal.Size = New System.Drawing.Size(238, 22)
        Me.tsmiEmailPlayersCal.Text = "&Calendar Team Schedule Files..."
        '
        'tsmiVELLENIX
        '
        Me.tsmiVELLENIX.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCurrentDatabase})
        Me.tsmiVELLENIX.Image = Global.RefSched.My.Resources.Resources.Sailboat16only
        Me.tsmiVELLENIX.Name = "tsmiVELLENIX"
        Me.tsmiVELLENIX.Size = New System.Drawing.Size(226, 22)
        Me.tsmiVELLENIX.Text = "To BraveLio"
        '
        'tsmiCurrentDatabase
        '
        Me.tsmiCurrentDatabase.Image = Global.RefSched.My.Resources.Resources.tsmiCreateNewDB1
        Me.tsmiCurrentDatabase.Name = "tsmiCurrentDatabase"
        Me.tsmiCurrentDatabase.Size = New System.Drawing.Size(213, 22)
        Me.tsmiCurrentDatabase.Text = "Current Access Database..."
        Me.tsmiCurrentDatabase.ToolTipText = "Email a copy of current Access database to BraveLio"
        '
        'tsmiPrint
        '
        Me.tsmiPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPrintRefs, Me.tsmiPrintTeams, Me.tsmiPrintSites})
        Me.tsmiPrint.Image = Global.RefSched.My.Resources.Resources.Print
        Me.tsmiPrint.Name = "tsmiPrint"
        Me.tsmiPrint.Size = New System.Drawing.Size(151, 22)
        Me.tsmiPrint.Text = "Print"
        '
        'tsmiPrintRefs
        '
        Me.tsmiPrintRefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPrintRefsExcel, Me.tsmiPrintRefsText, Me.tsmiPrintRefsCal})
        Me.tsmiPrintRefs.Image = Global.RefSched.My.Resources.Resources.Ref
        Me.tsmiPrintRefs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiPrintRefs.Name = "tsmiPrintRefs"
        Me.tsmiPrintRefs.Size = New System.Drawing.Size(158, 22)
        Me.tsmiPrintRefs.Text = "Ref Schedules"
        '
        'tsmiPrintRefsExcel
        '
        Me.tsmiPrintRefsExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiPrintRefsExcel.Name = "tsmiPrintRefsExcel"
        Me.tsmiPrintRefsExcel.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintRefsExcel.Text = "Excel Files..."
        Me.tsmiPrintRefsExcel.ToolTipText = "Print selected Existing Ref Schedule Excel Files"
        '
        'tsmiPrintRefsText
        '
        Me.tsmiPrintRefsText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiPrintRefsText.Name = "tsmiPrintRefsText"
        Me.tsmiPrintRefsText.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintRefsText.Text = "Text Files..."
        Me.tsmiPrintRefsText.ToolTipText = "Print selected Existing Ref Schedule Text Files"
        '
        'tsmiPrintRefsCal
        '
        Me.tsmiPrintRefsCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiPrintRefsCal.Name = "tsmiPrintRefsCal"
        Me.tsmiPrintRefsCal.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintRefsCal.Text = "Calendar Files..."
        Me.tsmiPrintRefsCal.ToolTipText = "Print selected Existing Ref Schedule Calendar Files"
        '
        'tsmiPrintTeams
        '
        Me.tsmiPrintTeams.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPrintTeamExcel, Me.tsmiPrintTeamText, Me.tsmiPrintTeamCal})
        Me.tsmiPrintTeams.Image = Global.RefSched.My.Resources.Resources.Teams
        Me.tsmiPrintTeams.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiPrintTeams.Name = "tsmiPrintTeams"
        Me.tsmiPrintTeams.Size = New System.Drawing.Size(158, 22)
        Me.tsmiPrintTeams.Text = "Team Schedules"
        '
        'tsmiPrintTeamExcel
        '
        Me.tsmiPrintTeamExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiPrintTeamExcel.Name = "tsmiPrintTeamExcel"
        Me.tsmiPrintTeamExcel.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintTeamExcel.Text = "Excel Files..."
        Me.tsmiPrintTeamExcel.ToolTipText = "Print Existing Team Schedule Excel Files"
        '
        'tsmiPrintTeamText
        '
        Me.tsmiPrintTeamText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiPrintTeamText.Name = "tsmiPrintTeamText"
        Me.tsmiPrintTeamText.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintTeamText.Text = "Text Files..."
        Me.tsmiPrintTeamText.ToolTipText = "Print Existing Team Schedule Text Files"
        '
        'tsmiPrintTeamCal
        '
        Me.tsmiPrintTeamCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiPrintTeamCal.Name = "tsmiPrintTeamCal"
        Me.tsmiPrintTeamCal.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintTeamCal.Text = "Calendar Files..."
        Me.tsmiPrintTeamCal.ToolTipText = "Print Existing Team Schedule Calendar Files"
        '
        'tsmiPrintSites
        '
        Me.tsmiPrintSites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPrintSiteExcel, Me.tsmiPrintSiteText, Me.tsmiPrintSiteCal})
        Me.tsmiPrintSites.Image = Global.RefSched.My.Resources.Resources.Field
        Me.tsmiPrintSites.Name = "tsmiPrintSites"
        Me.tsmiPrintSites.Size = New System.Drawing.Size(158, 22)
        Me.tsmiPrintSites.Text = "Site Schedules"
        '
        'tsmiPrintSiteExcel
        '
        Me.tsmiPrintSiteExcel.Image = Global.RefSched.My.Resources.Resources.tsmiExcel_Image
        Me.tsmiPrintSiteExcel.Name = "tsmiPrintSiteExcel"
        Me.tsmiPrintSiteExcel.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintSiteExcel.Text = "Excel Files..."
        Me.tsmiPrintSiteExcel.ToolTipText = "Print Existing Site Schedule Excel Files"
        '
        'tsmiPrintSiteText
        '
        Me.tsmiPrintSiteText.Image = Global.RefSched.My.Resources.Resources.ShowRulelinesHS
        Me.tsmiPrintSiteText.Name = "tsmiPrintSiteText"
        Me.tsmiPrintSiteText.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintSiteText.Text = "Text Files..."
        Me.tsmiPrintSiteText.ToolTipText = "Print Existing Site Schedule Text Files"
        '
        'tsmiPrintSiteCal
        '
        Me.tsmiPrintSiteCal.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiPrintSiteCal.Name = "tsmiPrintSiteCal"
        Me.tsmiPrintSiteCal.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintSiteCal.Text = "Calendar Files..."
        Me.tsmiPrintSiteCal.ToolTipText = "Print Existing Site Schedule Calendar Files"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(148, 6)
        Me.toolStripSeparator6.Visible = False
        '
        'tsmiPrinterSetup
        '
        Me.tsmiPrinterSetup.Image = CType(resources.GetObject("tsmiPrinterSetup.Image"), System.Drawing.Image)
        Me.tsmiPrinterSetup.Name = "tsmiPrinterSetup"
        Me.tsmiPrinterSetup.Size = New System.Drawing.Size(151, 22)
        Me.tsmiPrinterSetup.Text = "&Printer Setup..."
        Me.tsmiPrinterSetup.ToolTipText = "Set Options for Printer"
        Me.tsmiPrinterSetup.Visible = False
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(148, 6)
        Me.ToolStripMenuItem4.Visible = False
        '
        'tsmiViewVideos
        '
        Me.tsmiViewVideos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiToolBar, Me.tsmiStatusBar, Me.tsmiViewAllList, Me.tsmiViewRefForm, Me.tsmiViewSchoolClubs, Me.tsmiViewLeagues, Me.tsmiViewTeams, Me.tsmiViewSites, Me.tsmiViewGames, Me.tsmiViewAssignments, Me.tsmiViewPlayers, Me.VideosFormToolStripMenuItem, Me.tsmiCaledar})
        Me.tsmiViewVideos.Name = "tsmiViewVideos"
        Me.tsmiViewVideos.Size = New System.Drawing.Size(44, 20)
        Me.tsmiViewVideos.Text = "&View"
        Me.tsmiViewVideos.ToolTipText = "View Options"
        '
        'tsmiToolBar
        '
        Me.tsmiToolBar.Checked = True
        Me.tsmiToolBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiToolBar.Image = CType(resources.GetObject("tsmiToolBar.Image"), System.Drawing.Image)
        Me.tsmiToolBar.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiToolBar.Name = "tsmiToolBar"
        Me.tsmiToolBar.Size = New System.Drawing.Size(223, 22)
        Me.tsmiToolBar.Text = "&Tool Bar"
        Me.tsmiToolBar.ToolTipText = "Toggle Tool Bar Display"
        '
        'tsmiStatusBar
        '
        Me.tsmiStatusBar.Checked = True
        Me.tsmiStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiStatusBar.Image = CType(resources.GetObject("tsmiStatusBar.Image"), System.Drawing.Image)
        Me.tsmiStatusBar.Name = "tsmiStatusBar"
        Me.tsmiStatusBar.Size = New System.Drawing.Size(223, 22)
        Me.tsmiStatusBar.Text = "&Status Bar"
        Me.tsmiStatusBar.ToolTipText = "Toggle Status Bar Display"
        '
        'tsmiViewAllList
        '
        Me.tsmiViewAllList.Image = Global.RefSched.My.Resources.Resources.FullScreenHS
        Me.tsmiViewAllList.Name = "tsmiViewAllList"
        Me.tsmiViewAllList.Size = New System.Drawing.Size(223, 22)
        Me.tsmiViewAllList.Text = "&All List Form"
        Me.tsmiViewAllList.ToolTipText = "Display All List Form"
        '
        'tsmiViewRefForm
        '
        Me.tsmiViewRefForm.Image = Global.RefSched.My.Resources.Resources.Ref
        Me.tsmiViewRefForm.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiViewRefForm.Name = "tsmiViewRefForm"
        Me.tsmiViewRefForm.Size = New System.Drawing.Size(223, 22)
        Me.tsmiViewRefForm.Text = "&Refs Form..."
        Me.tsmiViewRefForm.ToolTipText = "Display Refs Form"
        '
        'tsmiViewSchoolClubs
        '
        Me.tsmiViewSchoolClubs.Image = Global.RefSched.My.Resources.Resources.School
        Me.tsmiViewSchoolClubs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiViewSchoolClubs.Name = "tsmiViewSchoolClubs"
        Me.tsmiViewSchoolClubs.Size = New System.Drawing.Size(223, 22)
        Me.tsmiViewSchoolClubs.Text = "&School/Club/Groups Form..."
        Me.tsmiViewSchoolClubs.ToolTipText = "Display School/Club/Groups Form"
        '
        'tsmiViewLeagues
        '
        Me.tsmiViewLeagues.Image = Global.RefSched.My.Resources.Resources.League
        Me.tsmiViewLeagues.Name = "tsmiViewLeagues"
        Me.tsmiViewLeagues.Size = New System.Drawing.Size(223, 22)
        Me.tsmiViewLeagues.Text = "Leagues Form..."
        '
        'tsmiViewTeams
        '
        Me.tsmiViewTeams.Image = Global.RefSched.My.Resources.Resources.Teams
        Me.tsmiViewTeams.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiViewTeams.Name = "tsmiViewTeams"
        Me.tsmiViewTeams.Size = New System.Drawing.Size(223, 22)
        Me.tsmiViewTeams.Text = "&Teams Form..."
        Me.tsmiViewTeams.ToolTipText = "Display Teams Form"
        '
        'tsmiViewSites
        '
        Me.tsmiViewSites.Image = Global.RefSched.My.Resources.Resources.Field
        Me.tsmiViewSites.Name = "tsmiViewSites"
        Me.tsmiViewSites.Size = New System.Drawing.Size(223, 22)
        Me.tsmiViewSites.Text = "Sites Form..."
        '
        'tsmiViewGames
        '
        Me.tsmiViewGames.Image = Global.RefSched.My.Resources.Resources.Game
        Me.tsmiViewGames.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.tsmiViewGames.Name = "tsmiViewGames"
        Me.tsmiViewGames.Size = New System.Drawing.Size(223, 22)
        Me.tsmiViewGames.Text = "&Games Form..."
        Me.tsmiViewGames.ToolTipText = "Display Games Form"
        '
        'tsmiViewAssignments
        '
        Me.tsmiViewAssignments.Image = Global.RefSched.My.Resources.Resources.Assignment
        Me.tsmiViewAssignments.Name = "tsmiViewAssignments"
        Me.tsmiViewAssignments.Size = New System.Drawing.Size(223, 22)
        Me.tsmiViewAssignments.Text = "&Assignments Form..."
        Me.tsmiViewAssignments.ToolTipText = "Display Assignment Form"
        '
        'tsmiViewPlayers
        '
        Me.tsmiViewPlayers.Image = Global.RefSched.My.Resources.Resources.Players
        Me.tsmiViewPlayers.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiViewPlayers.Name = "tsmiViewPlayers"
        Me.tsmiViewPlayers.Size = New System.Drawing.Size(223, 22)
        Me.tsmiViewPlayers.Text = "&Players Form..."
        Me.tsmiViewPlayers.ToolTipText = "Display Players Form"
        '
        'tsmiCaledar
        '
        Me.tsmiCaledar.Image = Global.RefSched.My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiCaledar.Name = "tsmiCaledar"
        Me.tsmiCaledar.Size = New System.Drawing.Size(223, 22)
        Me.tsmiCaledar.Text = "Calendar"
        Me.tsmiCaledar.ToolTipText = "Display Calendar Form"
        '
        'tsmiTools
        '
        Me.tsmiTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiQuickAdd, Me.tsmiCreateTeams, Me.tsmiCreateGames, Me.tsmiCreatePlayers, Me.tsmiGameDates, Me.tsmiSetAssignments, Me.SetWebAnnouncementsToolStripMenuItem, Me.tsmiGroupEmail})
        Me.tsmiTools.Name = "tsmiTools"
        Me.tsmiTools.Size = New System.Drawing.Size(46, 20)
        Me.tsmiTools.Text = "&Tools"
        '
        'tsmiQuickAdd
        '
        Me.tsmiQuickAdd.Image = Global.RefSched.My.Resources.Resources.AddTableHS
        Me.tsmiQuickAdd.Name = "tsmiQuickAdd"
        Me.tsmiQuickAdd.Size = New System.Drawing.Size(208, 22)
        Me.tsmiQuickAdd.Text = "Quick Add..."
        '
        'tsmiCreateTeams
        '
        Me.tsmiCreateTeams.Image = Global.RefSched.My.Resources.Resources.Teams
        Me.tsmiCreateTeams.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiCreateTeams.Name = "tsmiCreateTeams"
        Me.tsmiCreateTeams.Size = New System.Drawing.Size(208, 22)
        Me.tsmiCreateTeams.Text = "Create &Teams..."
        Me.tsmiCreateTeams.ToolTipText = "Create Teams for existing School/Club/Groups"
        '
        'tsmiCreateGames
        '
        Me.tsmiCreateGames.Image = Global.RefSched.My.Resources.Resources.Game
        Me.tsmiCreateGames.Name = "tsmiCreateGames"
        Me.tsmiCreateGames.Size = New System.Drawing.Size(208, 22)
        Me.tsmiCreateGames.Text = "Create &Games..."
        Me.tsmiCreateGames.ToolTipText = "Create Games between selected Teams"
        '
        'tsmiCreatePlayers
        '
        Me.tsmiCreatePlayers.Image = Global.RefSched.My.Resources.Resources.Players
        Me.tsmiCreatePlayers.Name = "tsmiCreatePlayers"
        Me.tsmiCreatePlayers.Size = New System.Drawing.Size(208, 22)
        Me.tsmiCreatePlayers.Text = "Create Players..."
        '
        'tsmiGameDates
        '
        Me.tsmiGameDates.Image = Global.RefSched.My.Resources.Resources.clock16
        Me.tsmiGameDates.Name = "tsmiGameDates"
        Me.tsmiGameDates.Size = New System.Drawing.Size(208, 22)
        Me.tsmiGameDates.Text = "GameDates"
        Me.tsmiGameDates.ToolTipText = "Change All GameDate/Times or Delete Past Games"
        '
        'tsmiSetAssignments
        '
        Me.tsmiSetAssignments.Image = Global.RefSched.My.Resources.Resources.Assignment
        Me.tsmiSetAssignments.Name = "tsmiSetAssignments"
        Me.tsmiSetAssignments.Size = New System.Drawing.Size(208, 22)
        Me.tsmiSetAssignments.Text = "Set &Assignments..."
        Me.tsmiSetAssignments.ToolTipText = "Set/Change Ref Assignment to Games"
        '
        'SetWebAnnouncementsToolStripMenuItem
        '
        Me.SetWebAnnouncementsToolStripMenuItem.Image = Global.RefSched.My.Resources.Resources.BackgroundSoundHS
        Me.SetWebAnnouncementsToolStripMenuItem.Name = "SetWebAnnouncementsToolStripMenuItem"
        Me.SetWebAnnouncementsToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.SetWebAnnouncementsToolStripMenuItem.Text = "Set Web Announcements"
        Me.SetWebAnnouncementsToolStripMenuItem.ToolTipText = "Set Announcments that appear on the Web Database"
        '
        'tsmiGroupEmail
        '
        Me.tsmiGroupEmail.Image = Global.RefSched.My.Resources.Resources.EnvelopeHS1
        Me.tsmiGroupEmail.Name = "tsmiGroupEmail"
        Me.tsmiGroupEmail.Size = New System.Drawing.Size(208, 22)
        Me.tsmiGroupEmail.Text = "Group Email..."
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHelpContents, Me.tsmiHelpIndex, Me.SearchToolStripMenuItem, Me.toolStripSeparator10, Me.AboutToolStripMenuItem, Me.ToolStripMenuItem2, Me.RefSchedulerWebPageToolStripMenuItem, Me.RefSchedulerOnlineViewerToolStripMenuItem, Me.ContactBraveLioToolStripMenuItem})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(44, 20)
        Me.tsmiHelp.Text = "&Help"
        '
        'tsmiHelpContents
        '
        Me.tsmiHelpContents.Image = Global.RefSched.My.Resources.Resources.Help
        Me.tsmiHelpContents.Name = "tsmiHelpContents"
        Me.tsmiHelpContents.Size = New System.Drawing.Size(237, 22)
        Me.tsmiHelpContents.Text = "&Contents"
        Me.tsmiHelpContents.ToolTipText = "Help Manual Contents"
        '
        'tsmiHelpIndex
        '
        Me.tsmiHelpIndex.Image = Global.RefSched.My.Resources.Resources.Book_openHS
        Me.tsmiHelpIndex.Name = "tsmiHelpIndex"
        Me.tsmiHelpIndex.Size = New System.Drawing.Size(237, 22)
        Me.tsmiHelpIndex.Text = "&Index"
        Me.tsmiHelpIndex.ToolTipText = "Help Manual Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        Me.SearchToolStripMenuItem.Visible = False
        '
        'toolStripSeparator10
        '
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(234, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = Global.RefSched.My.Resources.Resources.CLOCK02
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.AboutToolStripMenuItem.Text = "&About Ref Scheduler..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(234, 6)
        '
        'RefSchedulerWebPageToolStripMenuItem
        '
        Me.RefSchedulerWebPageToolStripMenuItem.Image = CType(resources.GetObject("RefSchedulerWebPageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RefSchedulerWebPageToolStripMenuItem.Name = "RefSchedulerWebPageToolStripMenuItem"
        Me.RefSchedulerWebPageToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.RefSchedulerWebPageToolStripMenuItem.Text = "Ref Scheduler About Page"
        Me.RefSchedulerWebPageToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'RefSchedulerOnlineViewerToolStripMenuItem
        '
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Image = CType(resources.GetObject("RefSchedulerOnlineViewerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RefSchedulerOnlineViewerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Name = "RefSchedulerOnlineViewerToolStripMenuItem"
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Text = "Ref Scheduler Web Application"
        Me.RefSchedulerOnlineViewerToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'ContactBraveLioToolStripMenuItem
        '
        Me.ContactBraveLioToolStripMenuItem.Image = Global.RefSched.My.Resources.Resources.Sailboat16only
        Me.ContactBraveLioToolStripMenuItem.Name = "ContactBraveLioToolStripMenuItem"
        Me.ContactBraveLioToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ContactBraveLioToolStripMenuItem.Text = "&Contact BraveLio"
        Me.ContactBraveLioToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'TmrReminderEmail
        '
        Me.TmrReminderEmail.Interval = 10000
        '
        'VideosFormToolStripMenuItem
        '
        Me.VideosFormToolStripMenuItem.Image = Global.RefSched.My.Resources.Resources.documentary
        Me.VideosFormToolStripMenuItem.Name = "VideosFormToolStripMenuItem"
        Me.VideosFormToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.VideosFormToolStripMenuItem.Text = "Videos Form..."
        '
        'formMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1089, 245)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.stbMain)
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "formMain"
        Me.HP.SetShowHelp(Me, True)
        Me.Text = "Ref Scheduler"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pnlDBName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
