Partial Class formAllList
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblRefsGridTitle As System.Windows.Forms.Label
    Friend WithEvents lblSchClubsGridTitle As System.Windows.Forms.Label
    Friend WithEvents lblTeamsGridTitle As System.Windows.Forms.Label
    Friend WithEvents btnShowAllGames As System.Windows.Forms.Button
    Friend WithEvents btnShowAllRefs As System.Windows.Forms.Button
    Friend WithEvents btnShowAllSch As System.Windows.Forms.Button
    Friend WithEvents btnShowAllTeams As System.Windows.Forms.Button
    Friend WithEvents btnDeleteGamesAll As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ddlGamesTeamType As System.Windows.Forms.ComboBox
    Friend WithEvents ilAllView As System.Windows.Forms.ImageList
    Friend WithEvents chkAvailableTime As System.Windows.Forms.CheckBox
    Friend WithEvents dtStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnDeleteSchClubsAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDeleteRefsAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSchClubsAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteTeamsAll As System.Windows.Forms.Button
    Friend WithEvents AsssTab As System.Windows.Forms.TabPage
    Friend WithEvents grpSelAsss As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ddlAsssTeamType As System.Windows.Forms.ComboBox
    Friend WithEvents btnShowAllAsss As System.Windows.Forms.Button
    Friend WithEvents lblAsssGridTitle As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ddlAsssDate As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ddlAsssTeam As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFunctionsAsss As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ddlAsssStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ddlAsssSchClub As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ddlAsssRef As System.Windows.Forms.ComboBox
    Friend WithEvents DGAsss As System.Windows.Forms.DataGridView
    Friend WithEvents grpBtnAsss As System.Windows.Forms.GroupBox
    Friend WithEvents btnClearAsssAll As System.Windows.Forms.Button
    Friend WithEvents btnClearAsssAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDisplayAsss As System.Windows.Forms.Button
    Friend WithEvents btnClearAsss As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ddlAsssGame_ID As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ddlGamesGame_ID As System.Windows.Forms.ComboBox
    Friend WithEvents btnCreateTeams As System.Windows.Forms.Button
    Friend WithEvents btnCreateGames As System.Windows.Forms.Button
    Friend WithEvents btnSetAssignments As System.Windows.Forms.Button

    Public Shared pd As System.Drawing.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument

    Friend WithEvents SF1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkAsssHomeOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkGamesHomeOnly As System.Windows.Forms.CheckBox
    Friend WithEvents SitesTab As System.Windows.Forms.TabPage
    Friend WithEvents grpBtnSites As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteSitesAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSitesAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDisplaySites As Button
    Friend WithEvents btnDeleteSites As System.Windows.Forms.Button
    Friend WithEvents btnAddSites As System.Windows.Forms.Button
    Friend WithEvents grpSelSites As System.Windows.Forms.GroupBox
    Friend WithEvents btnShowAllSites As System.Windows.Forms.Button
    Friend WithEvents lblSitesGridTitle As System.Windows.Forms.Label
    Friend WithEvents Label30 As Label
    Friend WithEvents ddlSitesSchClub As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents ddlSitesSiteType As ComboBox
    Friend WithEvents DGSites As DataGridView
    Friend WithEvents Label28 As Label
    Friend WithEvents ddlGamesGameSite As ComboBox
    Friend WithEvents Label29 As Label
    Friend WithEvents ddlAsssGameSite As ComboBox
    Friend WithEvents ddlGamesOnOrAfter As ComboBox
    Friend WithEvents ddlAsssOnOrAfter As ComboBox
    Friend WithEvents cmbFunctionsTeams As ComboBox
    Friend WithEvents Label32 As Label
    Friend WithEvents chkShowImage As CheckBox
    Friend WithEvents PlayersTab As TabPage
    Friend WithEvents grpBtnPlayers As GroupBox
    Friend WithEvents btnDeletePlayersAll As Button
    Friend WithEvents btnDeletePlayersAllDisplayed As Button
    Friend WithEvents btnDisplayPlayers As Button
    Friend WithEvents btnDeletePlayers As Button
    Friend WithEvents btnAddPlayers As Button
    Friend WithEvents grpSelPlayers As GroupBox
    Friend WithEvents ddlPlayersPosition As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents btnShowAllPlayers As Button
    Friend WithEvents lblPlayersGridTitle As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents ddlPlayersTeam As ComboBox
    Friend WithEvents Label36 As Label
    Friend WithEvents ddlPlayersNickName As ComboBox
    Friend WithEvents Label37 As Label
    Friend WithEvents ddlPlayersClass As ComboBox
    Friend WithEvents DGPlayers As DataGridView
    Friend WithEvents Label34 As Label

    Dim xlMaximized As Integer = -4137
    Dim strSortSql() As String = {"", " Asc", " Desc"}
    Dim strSortKeyRefs As String = ""
    Dim strSortDirRefs As String = " Asc"
    Dim strSortKeySchClubs As String = ""
    Dim strSortDirSchClubs As String = " Asc"
    Dim strSortKeyLeagues As String = ""
    Dim strSortDirLeagues As String = " Asc"
    Dim strSortKeyTeams As String = ""
    Dim strSortDirTeams As String = " Asc"
    Dim strSortKeyPlayers As String = ""
    Dim strSortDirPlayers As String = " Asc"
    Dim strSortKeySites As String = ""
    Dim strSortDirSites As String = " Asc"
    Dim strSortKeyGames As String = ""
    Dim strSortDirGames As String = " Asc"
    Dim strSortKeyVideos As String = ""
    Dim strSortDirVideos As String = " Asc"
    Dim strSortKeyAsss As String = ""
    Dim strSortDirAsss As String = " Asc"
    Dim strColumnsAsss() As String = {"A.Game_ID*10 + A.Pos", "(G.DID * 10 + A.Pos)", "A.Game_ID", "G.DID", _
        clsGlobals.Dbo.SqlTeamName("S1", "T1", clsGlobals.NSchClubsUsed, clsGlobals.NLeaguesUsed), _
        clsGlobals.Dbo.SqlTeamName("S2", "T2", clsGlobals.NSchClubsUsed, clsGlobals.NLeaguesUsed), _
        "G.GameDate", "G.GameDate", "GameSite", "Status", "Pay", "NumberRefs", "A.Pos", "R.Lastname,R.Firstname", _
        "A.Notified", "A.Confirmed", "A.ReminderSent", "A.Paid"}
    Dim ddlSelectDropDowns(NumCombos) As ComboBox

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ddlSchClubsSchoolType As ComboBox
    Friend WithEvents Label5 As Label

    Friend WithEvents ddlPlayersSchClub As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ddlPlayersTeamType As System.Windows.Forms.ComboBox
    Friend WithEvents chkPlayersShowImage As System.Windows.Forms.CheckBox
    Friend WithEvents lblAmtNotPaid As System.Windows.Forms.Label
    Friend WithEvents LeaguesTab As System.Windows.Forms.TabPage
    Friend WithEvents grpbtnLeagues As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteLeaguesAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteLeaguesAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDisplayLeagues As System.Windows.Forms.Button
    Friend WithEvents btnDeleteLeagues As System.Windows.Forms.Button
    Friend WithEvents btnAddLeagues As System.Windows.Forms.Button
    Friend WithEvents grpSelLeagues As System.Windows.Forms.GroupBox
    Friend WithEvents btnShowAllLeagues As System.Windows.Forms.Button
    Friend WithEvents lblLeaguesGridTitle As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ddlLeaguesLeague As System.Windows.Forms.ComboBox
    Friend WithEvents DGLeagues As System.Windows.Forms.DataGridView
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents ddlGamesGameType As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ddlAsssGameType As System.Windows.Forms.ComboBox
    Friend WithEvents VideosTab As System.Windows.Forms.TabPage
    Friend WithEvents grpBtnVideos As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteVideosAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteVideosAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDisplayVideos As System.Windows.Forms.Button
    Friend WithEvents btnDeleteVideos As System.Windows.Forms.Button
    Friend WithEvents btnAddVideos As System.Windows.Forms.Button
    Friend WithEvents DGVideos As System.Windows.Forms.DataGridView
    Friend WithEvents grpSelVideos As System.Windows.Forms.GroupBox
    Friend WithEvents btnShowAllVideos As System.Windows.Forms.Button
    Friend WithEvents lblVideosGridTitle As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ddlVidType As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ddlVidRating As System.Windows.Forms.ComboBox
    Friend WithEvents lblGamesGridTitle As System.Windows.Forms.Label

    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ddlTeamsTeamType As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents RefsTab As System.Windows.Forms.TabPage
    Friend WithEvents grpSelRefs As System.Windows.Forms.GroupBox
    Friend WithEvents ddlRefsClass As System.Windows.Forms.ComboBox
    Friend WithEvents ddlRefsCity As System.Windows.Forms.ComboBox
    Friend WithEvents ddlRefsActive As System.Windows.Forms.ComboBox
    Friend WithEvents DGRefs As System.Windows.Forms.DataGridView
    Friend WithEvents GrpBtnRefs As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisplayRefs As System.Windows.Forms.Button
    Friend WithEvents btnDeleteRefs As System.Windows.Forms.Button
    Friend WithEvents btnAddRefs As System.Windows.Forms.Button
    Friend WithEvents SchClubTab As System.Windows.Forms.TabPage
    Friend WithEvents grpBtnSchClub As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisplaySchClub As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSchClub As System.Windows.Forms.Button
    Friend WithEvents btnAddSchClub As System.Windows.Forms.Button
    Friend WithEvents grpSelSchClub As System.Windows.Forms.GroupBox
    Friend WithEvents ddlSchClubsCity As System.Windows.Forms.ComboBox
    Friend WithEvents ddlSchClubsState As System.Windows.Forms.ComboBox
    Friend WithEvents DGSchClubs As System.Windows.Forms.DataGridView
    Friend WithEvents TeamsTab As System.Windows.Forms.TabPage
    Friend WithEvents grpBtnTeams As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisplayTeams As System.Windows.Forms.Button
    Friend WithEvents btnDeleteTeams As System.Windows.Forms.Button
    Friend WithEvents btnAddTeams As System.Windows.Forms.Button
    Friend WithEvents grpSelTeams As System.Windows.Forms.GroupBox
    Friend WithEvents ddlTeamsClass As System.Windows.Forms.ComboBox
    Friend WithEvents ddlTeamsSchClub As System.Windows.Forms.ComboBox
    Friend WithEvents DGTeams As System.Windows.Forms.DataGridView
    Friend WithEvents GamesTab As System.Windows.Forms.TabPage
    Friend WithEvents btnDisplayGames As System.Windows.Forms.Button
    Friend WithEvents btnDeleteGames As System.Windows.Forms.Button
    Friend WithEvents btnAddGames As System.Windows.Forms.Button
    Friend WithEvents grpSelGames As System.Windows.Forms.GroupBox
    Friend WithEvents ddlGamesStatus As System.Windows.Forms.ComboBox
    Friend WithEvents ddlGamesSchClub As System.Windows.Forms.ComboBox
    Friend WithEvents ddlGamesRef As System.Windows.Forms.ComboBox
    Friend WithEvents DGGames As System.Windows.Forms.DataGridView

    Friend WithEvents TC As System.Windows.Forms.TabControl
    Friend WithEvents grpBtnGames As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbFunctionsRefs As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbFunctionsGames As System.Windows.Forms.ComboBox
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ddlGamesTeam As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ddlRefsRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ddlGamesDate As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeleteGamesAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDeleteRefsAllDisplayed As System.Windows.Forms.Button
    Friend WithEvents btnDeleteTeamsAllDisplayed As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formAllList))
        Me.TC = New System.Windows.Forms.TabControl()
        Me.RefsTab = New System.Windows.Forms.TabPage()
        Me.grpSelRefs = New System.Windows.Forms.GroupBox()
        Me.chkShowImage = New System.Windows.Forms.CheckBox()
        Me.chkAvailableTime = New System.Windows.Forms.CheckBox()
        Me.dtStartTime = New System.Windows.Forms.DateTimePicker()
        Me.btnShowAllRefs = New System.Windows.Forms.Button()
        Me.lblRefsGridTitle = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ddlRefsRef = New System.Windows.Forms.ComboBox()
        Me.cmbFunctionsRefs = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ddlRefsClass = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddlRefsCity = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ddlRefsActive = New System.Windows.Forms.ComboBox()
        Me.DGRefs = New System.Windows.Forms.DataGridView()
        Me.GrpBtnRefs = New System.Windows.Forms.GroupBox()
        Me.btnDeleteRefsAll = New System.Windows.Forms.Button()
        Me.btnDeleteRefsAllDisplayed = New System.Windows.Forms.Button()
        Me.btnDisplayRefs = New System.Windows.Forms.Button()
        Me.btnDeleteRefs = New System.Windows.Forms.Button()
        Me.btnAddRefs = New System.Windows.Forms.Button()
        Me.SchClubTab = New System.Windows.Forms.TabPage()
        Me.grpBtnSchClub = New System.Windows.Forms.GroupBox()
        Me.btnDeleteSchClubsAll = New System.Windows.Forms.Button()
        Me.btnDeleteSchClubsAllDisplayed = New System.Windows.Forms.Button()
        Me.btnDisplaySchClub = New System.Windows.Forms.Button()
        Me.btnDeleteSchClub = New System.Windows.Forms.Button()
        Me.btnAddSchClub = New System.Windows.Forms.Button()
        Me.grpSelSchClub = New System.Windows.Forms.GroupBox()
        Me.btnShowAllSch = New System.Windows.Forms.Button()
        Me.lblSchClubsGridTitle = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddlSchClubsSchoolType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ddlSchClubsCity = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ddlSchClubsState = New System.Windows.Forms.ComboBox()
        Me.DGSchClubs = New System.Windows.Forms.DataGridView()
        Me.LeaguesTab = New System.Windows.Forms.TabPage()
        Me.grpbtnLeagues = New System.Windows.Forms.GroupBox()
        Me.btnDeleteLeaguesAll = New System.Windows.Forms.Button()
        Me.btnDeleteLeaguesAllDisplayed = New System.Windows.Forms.Button()
        Me.btnDisplayLeagues = New System.Windows.Forms.Button()
        Me.btnDeleteLeagues = New System.Windows.Forms.Button()
        Me.btnAddLeagues = New System.Windows.Forms.Button()
        Me.grpSelLeagues = New System.Windows.Forms.GroupBox()
        Me.btnShowAllLeagues = New System.Windows.Forms.Button()
        Me.lblLeaguesGridTitle = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ddlLeaguesLeague = New System.Windows.Forms.ComboBox()
        Me.DGLeagues = New System.Windows.Forms.DataGridView()
        Me.TeamsTab = New System.Windows.Forms.TabPage()
        Me.grpBtnTeams = New System.Windows.Forms.GroupBox()
        Me.btnCreateTeams = New System.Windows.Forms.Button()
        Me.btnDeleteTeamsAll = New System.Windows.Forms.Button()
        Me.btnDeleteTeamsAllDisplayed = New System.Windows.Forms.Button()
        Me.btnDisplayTeams = New System.Windows.Forms.Button()
        Me.btnDeleteTeams = New System.Windows.Forms.Button()
        Me.btnAddTeams = New System.Windows.Forms.Button()
        Me.grpSelTeams = New System.Windows.Forms.GroupBox()
        Me.cmbFunctionsTeams = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnShowAllTeams = New System.Windows.Forms.Button()
        Me.lblTeamsGridTitle = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ddlTeamsClass = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ddlTeamsSchClub = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ddlTeamsTeamType = New System.Windows.Forms.ComboBox()
        Me.DGTeams = New System.Windows.Forms.DataGridView()
        Me.SitesTab = New System.Windows.Forms.TabPage()
        Me.grpBtnSites = New System.Windows.Forms.GroupBox()
        Me.btnDeleteSitesAll = New System.Windows.Forms.Button()
        Me.btnDeleteSitesAllDisplayed = New System.Windows.Forms.Button()
        Me.btnDisplaySites = New System.Windows.Forms.Button()
        Me.btnDeleteSites = New System.Windows.Forms.Button()
        Me.btnAddSites = New System.Windows.Forms.Button()
        Me.grpSelSites = New System.Windows.Forms.GroupBox()
        Me.btnShowAllSites = New System.Windows.Forms.Button()
        Me.lblSitesGridTitle = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ddlSitesSchClub = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ddlSitesSiteType = New System.Windows.Forms.ComboBox()
        Me.DGSites = New System.Windows.Forms.DataGridView()
        Me.GamesTab = New System.Windows.Forms.TabPage()
        Me.grpBtnGames = New System.Windows.Forms.GroupBox()
        Me.btnCreateGames = New System.Windows.Forms.Button()
        Me.btnDeleteGamesAll = New System.Windows.Forms.Button()
        Me.btnDeleteGamesAllDisplayed = New System.Windows.Forms.Button()
        Me.btnDisplayGames = New System.Windows.Forms.Button()
        Me.btnDeleteGames = New System.Windows.Forms.Button()
        Me.btnAddGames = New System.Windows.Forms.Button()
        Me.grpSelGames = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ddlGamesGameType = New System.Windows.Forms.ComboBox()
        Me.ddlGamesOnOrAfter = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ddlGamesGameSite = New System.Windows.Forms.ComboBox()
        Me.chkGamesHomeOnly = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ddlGamesGame_ID = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ddlGamesTeamType = New System.Windows.Forms.ComboBox()
        Me.btnShowAllGames = New System.Windows.Forms.Button()
        Me.lblGamesGridTitle = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ddlGamesDate = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ddlGamesTeam = New System.Windows.Forms.ComboBox()
        Me.cmbFunctionsGames = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ddlGamesStatus = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ddlGamesSchClub = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ddlGamesRef = New System.Windows.Forms.ComboBox()
        Me.DGGames = New System.Windows.Forms.DataGridView()
        Me.AsssTab = New System.Windows.Forms.TabPage()
        Me.grpBtnAsss = New System.Windows.Forms.GroupBox()
        Me.btnSetAssignments = New System.Windows.Forms.Button()
        Me.btnClearAsssAll = New System.Windows.Forms.Button()
        Me.btnClearAsssAllDisplayed = New System.Windows.Forms.Button()
        Me.btnDisplayAsss = New System.Windows.Forms.Button()
        Me.btnClearAsss = New System.Windows.Forms.Button()
        Me.DGAsss = New System.Windows.Forms.DataGridView()
        Me.grpSelAsss = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ddlAsssGameType = New System.Windows.Forms.ComboBox()
        Me.lblAmtNotPaid = New System.Windows.Forms.Label()
        Me.ddlAsssOnOrAfter = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ddlAsssGameSite = New System.Windows.Forms.ComboBox()
        Me.chkAsssHomeOnly = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ddlAsssGame_ID = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ddlAsssTeamType = New System.Windows.Forms.ComboBox()
        Me.btnShowAllAsss = New System.Windows.Forms.Button()
        Me.lblAsssGridTitle = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ddlAsssDate = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ddlAsssTeam = New System.Windows.Forms.ComboBox()
        Me.cmbFunctionsAsss = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ddlAsssStatus = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ddlAsssSchClub = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ddlAsssRef = New System.Windows.Forms.ComboBox()
        Me.PlayersTab = New System.Windows.Forms.TabPage()
        Me.grpBtnPlayers = New System.Windows.Forms.GroupBox()
        Me.btnDeletePlayersAll = New System.Windows.Forms.Button()
        Me.btnDeletePlayersAllDisplayed = New System.Windows.Forms.Button()
        Me.btnDisplayPlayers = New System.Windows.Forms.Button()
        Me.btnDeletePlayers = New System.Windows.Forms.Button()
        Me.btnAddPlayers = New System.Windows.Forms.Button()
        Me.grpSelPlayers = New System.Windows.Forms.GroupBox()
        Me.chkPlayersShowImage = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ddlPlayersSchClub = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ddlPlayersTeamType = New System.Windows.Forms.ComboBox()
        Me.ddlPlayersPosition = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.btnShowAllPlayers = New System.Windows.Forms.Button()
        Me.lblPlayersGridTitle = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ddlPlayersTeam = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ddlPlayersNickName = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ddlPlayersClass = New System.Windows.Forms.ComboBox()
        Me.DGPlayers = New System.Windows.Forms.DataGridView()
        Me.VideosTab = New System.Windows.Forms.TabPage()
        Me.grpBtnVideos = New System.Windows.Forms.GroupBox()
        Me.btnDeleteVideosAll = New System.Windows.Forms.Button()
        Me.btnDeleteVideosAllDisplayed = New System.Windows.Forms.Button()
        Me.btnDisplayVideos = New System.Windows.Forms.Button()
        Me.btnDeleteVideos = New System.Windows.Forms.Button()
        Me.btnAddVideos = New System.Windows.Forms.Button()
        Me.DGVideos = New System.Windows.Forms.DataGridView()
        Me.grpSelVideos = New System.Windows.Forms.GroupBox()
        Me.btnShowAllVideos = New System.Windows.Forms.Button()
        Me.lblVideosGridTitle = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ddlVidType = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.ddlVidRating = New System.Windows.Forms.ComboBox()
        Me.ilAllView = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.SF1 = New System.Windows.Forms.SaveFileDialog()
        Me.TC.SuspendLayout()
        Me.RefsTab.SuspendLayout()
        Me.grpSelRefs.SuspendLayout()
        CType(Me.DGRefs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBtnRefs.SuspendLayout()
        Me.SchClubTab.SuspendLayout()
        Me.grpBtnSchClub.SuspendLayout()
        Me.grpSelSchClub.SuspendLayout()
        CType(Me.DGSchClubs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LeaguesTab.SuspendLayout()
        Me.grpbtnLeagues.SuspendLayout()
        Me.grpSelLeagues.SuspendLayout()
        CType(Me.DGLeagues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TeamsTab.SuspendLayout()
        Me.grpBtnTeams.SuspendLayout()
        Me.grpSelTeams.SuspendLayout()
        CType(Me.DGTeams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SitesTab.SuspendLayout()
        Me.grpBtnSites.SuspendLayout()
        Me.grpSelSites.SuspendLayout()
        CType(Me.DGSites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GamesTab.SuspendLayout()
        Me.grpBtnGames.SuspendLayout()
        Me.grpSelGames.SuspendLayout()
        CType(Me.DGGames, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AsssTab.SuspendLayout()
        Me.grpBtnAsss.SuspendLayout()
        CType(Me.DGAsss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSelAsss.SuspendLayout()
        Me.PlayersTab.SuspendLayout()
        Me.grpBtnPlayers.SuspendLayout()
        Me.grpSelPlayers.SuspendLayout()
        CType(Me.DGPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VideosTab.SuspendLayout()
        Me.grpBtnVideos.SuspendLayout()
        CType(Me.DGVideos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSelVideos.SuspendLayout()
        Me.SuspendLayout()
        '
        'TC
        '
        Me.TC.Controls.Add(Me.RefsTab)
        Me.TC.Controls.Add(Me.SchClubTab)
        Me.TC.Controls.Add(Me.LeaguesTab)
        Me.TC.Controls.Add(Me.TeamsTab)
        Me.TC.Controls.Add(Me.SitesTab)
        Me.TC.Controls.Add(Me.GamesTab)
        Me.TC.Controls.Add(Me.AsssTab)
        Me.TC.Controls.Add(Me.PlayersTab)
        Me.TC.Controls.Add(Me.VideosTab)
        Me.HP.SetHelpKeyword(Me.TC, "Overview")
        Me.HP.SetHelpNavigator(Me.TC, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me.TC, "Overview")
        Me.TC.ImageList = Me.ilAllView
        Me.TC.Location = New System.Drawing.Point(-2, 0)
        Me.TC.Name = "TC"
        Me.TC.SelectedIndex = 0
        Me.HP.SetShowHelp(Me.TC, True)
        Me.TC.ShowToolTips = True
        Me.TC.Size = New System.Drawing.Size(1372, 408)
        Me.TC.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TC, "GameSites")
        '
        'RefsTab
        '
        Me.RefsTab.AutoScroll = True
        Me.RefsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RefsTab.Controls.Add(Me.grpSelRefs)
        Me.RefsTab.Controls.Add(Me.DGRefs)
        Me.RefsTab.Controls.Add(Me.GrpBtnRefs)
        Me.RefsTab.ImageIndex = 0
        Me.RefsTab.Location = New System.Drawing.Point(4, 23)
        Me.RefsTab.Name = "RefsTab"
        Me.RefsTab.Size = New System.Drawing.Size(1364, 381)
        Me.RefsTab.TabIndex = 0
        Me.RefsTab.Text = "Refs"
        Me.RefsTab.ToolTipText = "List Refs"
        Me.RefsTab.UseVisualStyleBackColor = True
        '
        'grpSelRefs
        '
        Me.grpSelRefs.Controls.Add(Me.chkShowImage)
        Me.grpSelRefs.Controls.Add(Me.chkAvailableTime)
        Me.grpSelRefs.Controls.Add(Me.dtStartTime)
        Me.grpSelRefs.Controls.Add(Me.btnShowAllRefs)
        Me.grpSelRefs.Controls.Add(Me.lblRefsGridTitle)
        Me.grpSelRefs.Controls.Add(Me.Label16)
        Me.grpSelRefs.Controls.Add(Me.ddlRefsRef)
        Me.grpSelRefs.Controls.Add(Me.cmbFunctionsRefs)
        Me.grpSelRefs.Controls.Add(Me.Label13)
        Me.grpSelRefs.Controls.Add(Me.Label4)
        Me.grpSelRefs.Controls.Add(Me.ddlRefsClass)
        Me.grpSelRefs.Controls.Add(Me.Label3)
        Me.grpSelRefs.Controls.Add(Me.ddlRefsCity)
        Me.grpSelRefs.Controls.Add(Me.Label1)
        Me.grpSelRefs.Controls.Add(Me.ddlRefsActive)
        Me.grpSelRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelRefs.Location = New System.Drawing.Point(0, 0)
        Me.grpSelRefs.Name = "grpSelRefs"
        Me.grpSelRefs.Size = New System.Drawing.Size(1058, 78)
        Me.grpSelRefs.TabIndex = 56
        Me.grpSelRefs.TabStop = False
        Me.grpSelRefs.Text = "Display Refs"
        Me.ToolTip1.SetToolTip(Me.grpSelRefs, "Selectors (excluding Function) restrict the available selections to only existing" & _
        " combinations")
        '
        'chkShowImage
        '
        Me.chkShowImage.AutoSize = True
        Me.chkShowImage.Location = New System.Drawing.Point(146, 54)
        Me.chkShowImage.Name = "chkShowImage"
        Me.chkShowImage.Size = New System.Drawing.Size(85, 17)
        Me.chkShowImage.TabIndex = 29
        Me.chkShowImage.Text = "Show Image"
        Me.chkShowImage.UseVisualStyleBackColor = True
        '
        'chkAvailableTime
        '
        Me.chkAvailableTime.AutoSize = True
        Me.chkAvailableTime.Location = New System.Drawing.Point(739, 13)
        Me.chkAvailableTime.Name = "chkAvailableTime"
        Me.chkAvailableTime.Size = New System.Drawing.Size(113, 17)
        Me.chkAvailableTime.TabIndex = 28
        Me.chkAvailableTime.Text = "Show Available @"
        Me.ToolTip1.SetToolTip(Me.chkAvailableTime, "Show Refs Available at Available Time")
        Me.chkAvailableTime.UseVisualStyleBackColor = True
        '
        'dtStartTime
        '
        Me.dtStartTime.CustomFormat = "hh:mm tt"
        Me.dtStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStartTime.Location = New System.Drawing.Point(739, 32)
        Me.dtStartTime.Name = "dtStartTime"
        Me.dtStartTime.ShowUpDown = True
        Me.dtStartTime.Size = New System.Drawing.Size(107, 20)
        Me.dtStartTime.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.dtStartTime, "Available Time")
        Me.dtStartTime.Value = New Date(2011, 2, 7, 16, 0, 0, 0)
        '
        'btnShowAllRefs
        '
        Me.btnShowAllRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllRefs.Location = New System.Drawing.Point(8, 32)
        Me.btnShowAllRefs.Name = "btnShowAllRefs"
        Me.btnShowAllRefs.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllRefs.TabIndex = 25
        Me.btnShowAllRefs.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllRefs, "Remove constraints, Show All Refs")
        Me.btnShowAllRefs.UseVisualStyleBackColor = True
        '
        'lblRefsGridTitle
        '
        Me.lblRefsGridTitle.AutoSize = True
        Me.lblRefsGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblRefsGridTitle.Name = "lblRefsGridTitle"
        Me.lblRefsGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblRefsGridTitle.TabIndex = 24
        Me.lblRefsGridTitle.Text = "grid Heading"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(226, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(133, 16)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Ref"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlRefsRef
        '
        Me.ddlRefsRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlRefsRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlRefsRef.Location = New System.Drawing.Point(226, 32)
        Me.ddlRefsRef.Name = "ddlRefsRef"
        Me.ddlRefsRef.Size = New System.Drawing.Size(133, 21)
        Me.ddlRefsRef.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.ddlRefsRef, "Show the selected Ref.")
        '
        'cmbFunctionsRefs
        '
        Me.cmbFunctionsRefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunctionsRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFunctionsRefs.Location = New System.Drawing.Point(464, 32)
        Me.cmbFunctionsRefs.Name = "cmbFunctionsRefs"
        Me.cmbFunctionsRefs.Size = New System.Drawing.Size(274, 21)
        Me.cmbFunctionsRefs.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.cmbFunctionsRefs, "Show Refs with the selected condition or field.")
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(464, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(274, 16)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Functions"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(82, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Class"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlRefsClass
        '
        Me.ddlRefsClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlRefsClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlRefsClass.Location = New System.Drawing.Point(82, 32)
        Me.ddlRefsClass.Name = "ddlRefsClass"
        Me.ddlRefsClass.Size = New System.Drawing.Size(84, 21)
        Me.ddlRefsClass.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ddlRefsClass, "Show Refs in the Selected Class.")
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(359, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "City"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlRefsCity
        '
        Me.ddlRefsCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlRefsCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlRefsCity.Location = New System.Drawing.Point(359, 32)
        Me.ddlRefsCity.Name = "ddlRefsCity"
        Me.ddlRefsCity.Size = New System.Drawing.Size(105, 21)
        Me.ddlRefsCity.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ddlRefsCity, "Show Refs in the Selected City.")
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(166, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Active"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlRefsActive
        '
        Me.ddlRefsActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlRefsActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlRefsActive.Location = New System.Drawing.Point(166, 32)
        Me.ddlRefsActive.Name = "ddlRefsActive"
        Me.ddlRefsActive.Size = New System.Drawing.Size(60, 21)
        Me.ddlRefsActive.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlRefsActive, "Show Refs for the Selected Active code.")
        '
        'DGRefs
        '
        Me.DGRefs.AllowUserToAddRows = False
        Me.DGRefs.AllowUserToResizeRows = False
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGRefs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DGRefs.Location = New System.Drawing.Point(0, 80)
        Me.DGRefs.MultiSelect = False
        Me.DGRefs.Name = "DGRefs"
        Me.DGRefs.ReadOnly = True
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGRefs.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DGRefs.Size = New System.Drawing.Size(687, 181)
        Me.DGRefs.TabIndex = 55
        '
        'GrpBtnRefs
        '
        Me.GrpBtnRefs.Controls.Add(Me.btnDeleteRefsAll)
        Me.GrpBtnRefs.Controls.Add(Me.btnDeleteRefsAllDisplayed)
        Me.GrpBtnRefs.Controls.Add(Me.btnDisplayRefs)
        Me.GrpBtnRefs.Controls.Add(Me.btnDeleteRefs)
        Me.GrpBtnRefs.Controls.Add(Me.btnAddRefs)
        Me.GrpBtnRefs.Location = New System.Drawing.Point(93, 319)
        Me.GrpBtnRefs.Name = "GrpBtnRefs"
        Me.GrpBtnRefs.Size = New System.Drawing.Size(504, 48)
        Me.GrpBtnRefs.TabIndex = 57
        Me.GrpBtnRefs.TabStop = False
        '
        'btnDeleteRefsAll
        '
        Me.btnDeleteRefsAll.Location = New System.Drawing.Point(409, 16)
        Me.btnDeleteRefsAll.Name = "btnDeleteRefsAll"
        Me.btnDeleteRefsAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteRefsAll.TabIndex = 59
        Me.btnDeleteRefsAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteRefsAll, "Delete all Refs.")
        '
        'btnDeleteRefsAllDisplayed
        '
        Me.btnDeleteRefsAllDisplayed.Location = New System.Drawing.Point(279, 16)
        Me.btnDeleteRefsAllDisplayed.Name = "btnDeleteRefsAllDisplayed"
        Me.btnDeleteRefsAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteRefsAllDisplayed.TabIndex = 58
        Me.btnDeleteRefsAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteRefsAllDisplayed, "Delete all Refs.")
        '
        'btnDisplayRefs
        '
        Me.btnDisplayRefs.Location = New System.Drawing.Point(21, 16)
        Me.btnDisplayRefs.Name = "btnDisplayRefs"
        Me.btnDisplayRefs.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayRefs.TabIndex = 56
        Me.btnDisplayRefs.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayRefs, "Display or Edit the Ref")
        '
        'btnDeleteRefs
        '
        Me.btnDeleteRefs.Location = New System.Drawing.Point(193, 16)
        Me.btnDeleteRefs.Name = "btnDeleteRefs"
        Me.btnDeleteRefs.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteRefs.TabIndex = 55
        Me.btnDeleteRefs.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteRefs, "Delete the currently selected Ref.")
        '
        'btnAddRefs
        '
        Me.btnAddRefs.Location = New System.Drawing.Point(107, 16)
        Me.btnAddRefs.Name = "btnAddRefs"
        Me.btnAddRefs.Size = New System.Drawing.Size(75, 24)
        Me.btnAddRefs.TabIndex = 54
        Me.btnAddRefs.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddRefs, "Add a New Ref")
        '
        'SchClubTab
        '
        Me.SchClubTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SchClubTab.Controls.Add(Me.grpBtnSchClub)
        Me.SchClubTab.Controls.Add(Me.grpSelSchClub)
        Me.SchClubTab.Controls.Add(Me.DGSchClubs)
        Me.SchClubTab.ImageIndex = 1
        Me.SchClubTab.Location = New System.Drawing.Point(4, 23)
        Me.SchClubTab.Name = "SchClubTab"
        Me.SchClubTab.Size = New System.Drawing.Size(1364, 381)
        Me.SchClubTab.TabIndex = 1
        Me.SchClubTab.Text = "School/Club/Groups"
        Me.SchClubTab.ToolTipText = "List School/Club/Groups"
        '
        'grpBtnSchClub
        '
        Me.grpBtnSchClub.Controls.Add(Me.btnDeleteSchClubsAll)
        Me.grpBtnSchClub.Controls.Add(Me.btnDeleteSchClubsAllDisplayed)
        Me.grpBtnSchClub.Controls.Add(Me.btnDisplaySchClub)
        Me.grpBtnSchClub.Controls.Add(Me.btnDeleteSchClub)
        Me.grpBtnSchClub.Controls.Add(Me.btnAddSchClub)
        Me.grpBtnSchClub.Location = New System.Drawing.Point(87, 294)
        Me.grpBtnSchClub.Name = "grpBtnSchClub"
        Me.grpBtnSchClub.Size = New System.Drawing.Size(504, 48)
        Me.grpBtnSchClub.TabIndex = 57
        Me.grpBtnSchClub.TabStop = False
        '
        'btnDeleteSchClubsAll
        '
        Me.btnDeleteSchClubsAll.Location = New System.Drawing.Point(409, 16)
        Me.btnDeleteSchClubsAll.Name = "btnDeleteSchClubsAll"
        Me.btnDeleteSchClubsAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteSchClubsAll.TabIndex = 61
        Me.btnDeleteSchClubsAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSchClubsAll, "Delete all School/Club/Groups")
        '
        'btnDeleteSchClubsAllDisplayed
        '
        Me.btnDeleteSchClubsAllDisplayed.Location = New System.Drawing.Point(279, 16)
        Me.btnDeleteSchClubsAllDisplayed.Name = "btnDeleteSchClubsAllDisplayed"
        Me.btnDeleteSchClubsAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteSchClubsAllDisplayed.TabIndex = 60
        Me.btnDeleteSchClubsAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSchClubsAllDisplayed, "Delete all School/Club/Groups")
        '
        'btnDisplaySchClub
        '
        Me.btnDisplaySchClub.Location = New System.Drawing.Point(21, 16)
        Me.btnDisplaySchClub.Name = "btnDisplaySchClub"
        Me.btnDisplaySchClub.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplaySchClub.TabIndex = 56
        Me.btnDisplaySchClub.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplaySchClub, "Display or Edit the School/Club/Group")
        '
        'btnDeleteSchClub
        '
        Me.btnDeleteSchClub.Location = New System.Drawing.Point(193, 16)
        Me.btnDeleteSchClub.Name = "btnDeleteSchClub"
        Me.btnDeleteSchClub.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteSchClub.TabIndex = 55
        Me.btnDeleteSchClub.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSchClub, "Delete the currently selected School/Club/Group.")
        '
        'btnAddSchClub
        '
        Me.btnAddSchClub.Location = New System.Drawing.Point(107, 16)
        Me.btnAddSchClub.Name = "btnAddSchClub"
        Me.btnAddSchClub.Size = New System.Drawing.Size(75, 24)
        Me.btnAddSchClub.TabIndex = 54
        Me.btnAddSchClub.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddSchClub, "Add a New School/Club/Group")
        '
        'grpSelSchClub
        '
        Me.grpSelSchClub.Controls.Add(Me.btnShowAllSch)
        Me.grpSelSchClub.Controls.Add(Me.lblSchClubsGridTitle)
        Me.grpSelSchClub.Controls.Add(Me.Label2)
        Me.grpSelSchClub.Controls.Add(Me.ddlSchClubsSchoolType)
        Me.grpSelSchClub.Controls.Add(Me.Label5)
        Me.grpSelSchClub.Controls.Add(Me.ddlSchClubsCity)
        Me.grpSelSchClub.Controls.Add(Me.Label6)
        Me.grpSelSchClub.Controls.Add(Me.ddlSchClubsState)
        Me.grpSelSchClub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelSchClub.Location = New System.Drawing.Point(0, 0)
        Me.grpSelSchClub.Name = "grpSelSchClub"
        Me.grpSelSchClub.Size = New System.Drawing.Size(1058, 78)
        Me.grpSelSchClub.TabIndex = 56
        Me.grpSelSchClub.TabStop = False
        Me.grpSelSchClub.Text = "Display School/Club/Groups"
        Me.ToolTip1.SetToolTip(Me.grpSelSchClub, "Selectors restrict the available selections to only existing combinations")
        '
        'btnShowAllSch
        '
        Me.btnShowAllSch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllSch.Location = New System.Drawing.Point(8, 32)
        Me.btnShowAllSch.Name = "btnShowAllSch"
        Me.btnShowAllSch.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllSch.TabIndex = 25
        Me.btnShowAllSch.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllSch, "Remove constraints, Show All School/Club/Groups")
        Me.btnShowAllSch.UseVisualStyleBackColor = True
        '
        'lblSchClubsGridTitle
        '
        Me.lblSchClubsGridTitle.AutoSize = True
        Me.lblSchClubsGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblSchClubsGridTitle.Name = "lblSchClubsGridTitle"
        Me.lblSchClubsGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblSchClubsGridTitle.TabIndex = 24
        Me.lblSchClubsGridTitle.Text = "grid Heading"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(82, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "School Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlSchClubsSchoolType
        '
        Me.ddlSchClubsSchoolType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSchClubsSchoolType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlSchClubsSchoolType.Location = New System.Drawing.Point(82, 32)
        Me.ddlSchClubsSchoolType.Name = "ddlSchClubsSchoolType"
        Me.ddlSchClubsSchoolType.Size = New System.Drawing.Size(104, 21)
        Me.ddlSchClubsSchoolType.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ddlSchClubsSchoolType, "Show School/Club/Groups for the Selected Type.")
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(290, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "City"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlSchClubsCity
        '
        Me.ddlSchClubsCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSchClubsCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlSchClubsCity.Location = New System.Drawing.Point(290, 32)
        Me.ddlSchClubsCity.Name = "ddlSchClubsCity"
        Me.ddlSchClubsCity.Size = New System.Drawing.Size(104, 21)
        Me.ddlSchClubsCity.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ddlSchClubsCity, "Show School/Club/Groups for the Selected City.")
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(186, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "State"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlSchClubsState
        '
        Me.ddlSchClubsState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSchClubsState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlSchClubsState.Location = New System.Drawing.Point(186, 32)
        Me.ddlSchClubsState.Name = "ddlSchClubsState"
        Me.ddlSchClubsState.Size = New System.Drawing.Size(104, 21)
        Me.ddlSchClubsState.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlSchClubsState, "Show School/Club/Groups for the Selected State.")
        '
        'DGSchClubs
        '
        Me.DGSchClubs.AllowUserToAddRows = False
        Me.DGSchClubs.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGSchClubs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGSchClubs.Location = New System.Drawing.Point(0, 86)
        Me.DGSchClubs.MultiSelect = False
        Me.DGSchClubs.Name = "DGSchClubs"
        Me.DGSchClubs.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGSchClubs.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGSchClubs.Size = New System.Drawing.Size(687, 201)
        Me.DGSchClubs.TabIndex = 55
        '
        'LeaguesTab
        '
        Me.LeaguesTab.Controls.Add(Me.grpbtnLeagues)
        Me.LeaguesTab.Controls.Add(Me.grpSelLeagues)
        Me.LeaguesTab.Controls.Add(Me.DGLeagues)
        Me.LeaguesTab.ImageIndex = 7
        Me.LeaguesTab.Location = New System.Drawing.Point(4, 23)
        Me.LeaguesTab.Name = "LeaguesTab"
        Me.LeaguesTab.Padding = New System.Windows.Forms.Padding(3)
        Me.LeaguesTab.Size = New System.Drawing.Size(1364, 381)
        Me.LeaguesTab.TabIndex = 7
        Me.LeaguesTab.Text = "Leagues"
        Me.LeaguesTab.ToolTipText = "List Leagues (Team Types)"
        Me.LeaguesTab.UseVisualStyleBackColor = True
        '
        'grpbtnLeagues
        '
        Me.grpbtnLeagues.Controls.Add(Me.btnDeleteLeaguesAll)
        Me.grpbtnLeagues.Controls.Add(Me.btnDeleteLeaguesAllDisplayed)
        Me.grpbtnLeagues.Controls.Add(Me.btnDisplayLeagues)
        Me.grpbtnLeagues.Controls.Add(Me.btnDeleteLeagues)
        Me.grpbtnLeagues.Controls.Add(Me.btnAddLeagues)
        Me.grpbtnLeagues.Location = New System.Drawing.Point(95, 291)
        Me.grpbtnLeagues.Name = "grpbtnLeagues"
        Me.grpbtnLeagues.Size = New System.Drawing.Size(513, 48)
        Me.grpbtnLeagues.TabIndex = 66
        Me.grpbtnLeagues.TabStop = False
        '
        'btnDeleteLeaguesAll
        '
        Me.btnDeleteLeaguesAll.Location = New System.Drawing.Point(411, 16)
        Me.btnDeleteLeaguesAll.Name = "btnDeleteLeaguesAll"
        Me.btnDeleteLeaguesAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteLeaguesAll.TabIndex = 60
        Me.btnDeleteLeaguesAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteLeaguesAll, "Delete all Leagues")
        '
        'btnDeleteLeaguesAllDisplayed
        '
        Me.btnDeleteLeaguesAllDisplayed.Location = New System.Drawing.Point(281, 16)
        Me.btnDeleteLeaguesAllDisplayed.Name = "btnDeleteLeaguesAllDisplayed"
        Me.btnDeleteLeaguesAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteLeaguesAllDisplayed.TabIndex = 59
        Me.btnDeleteLeaguesAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteLeaguesAllDisplayed, "Delete all Leagues Displayed")
        '
        'btnDisplayLeagues
        '
        Me.btnDisplayLeagues.Location = New System.Drawing.Point(23, 16)
        Me.btnDisplayLeagues.Name = "btnDisplayLeagues"
        Me.btnDisplayLeagues.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayLeagues.TabIndex = 56
        Me.btnDisplayLeagues.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayLeagues, "Display or Edit the League")
        '
        'btnDeleteLeagues
        '
        Me.btnDeleteLeagues.Location = New System.Drawing.Point(195, 16)
        Me.btnDeleteLeagues.Name = "btnDeleteLeagues"
        Me.btnDeleteLeagues.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteLeagues.TabIndex = 55
        Me.btnDeleteLeagues.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteLeagues, "Delete the currently selected League.")
        '
        'btnAddLeagues
        '
        Me.btnAddLeagues.Location = New System.Drawing.Point(109, 16)
        Me.btnAddLeagues.Name = "btnAddLeagues"
        Me.btnAddLeagues.Size = New System.Drawing.Size(75, 24)
        Me.btnAddLeagues.TabIndex = 54
        Me.btnAddLeagues.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddLeagues, "Add a New League")
        '
        'grpSelLeagues
        '
        Me.grpSelLeagues.BackColor = System.Drawing.Color.White
        Me.grpSelLeagues.Controls.Add(Me.btnShowAllLeagues)
        Me.grpSelLeagues.Controls.Add(Me.lblLeaguesGridTitle)
        Me.grpSelLeagues.Controls.Add(Me.Label41)
        Me.grpSelLeagues.Controls.Add(Me.ddlLeaguesLeague)
        Me.grpSelLeagues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelLeagues.Location = New System.Drawing.Point(0, 0)
        Me.grpSelLeagues.Name = "grpSelLeagues"
        Me.grpSelLeagues.Size = New System.Drawing.Size(1058, 78)
        Me.grpSelLeagues.TabIndex = 65
        Me.grpSelLeagues.TabStop = False
        Me.grpSelLeagues.Text = "Display Leagues"
        Me.ToolTip1.SetToolTip(Me.grpSelLeagues, "Selectors restrict the available selections to only existing combinations")
        '
        'btnShowAllLeagues
        '
        Me.btnShowAllLeagues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllLeagues.Location = New System.Drawing.Point(8, 32)
        Me.btnShowAllLeagues.Name = "btnShowAllLeagues"
        Me.btnShowAllLeagues.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllLeagues.TabIndex = 25
        Me.btnShowAllLeagues.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllLeagues, "Remove constraints, Show All Leagues")
        Me.btnShowAllLeagues.UseVisualStyleBackColor = True
        '
        'lblLeaguesGridTitle
        '
        Me.lblLeaguesGridTitle.AutoSize = True
        Me.lblLeaguesGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblLeaguesGridTitle.Name = "lblLeaguesGridTitle"
        Me.lblLeaguesGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblLeaguesGridTitle.TabIndex = 24
        Me.lblLeaguesGridTitle.Text = "grid Heading"
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(83, 16)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(132, 16)
        Me.Label41.TabIndex = 6
        Me.Label41.Text = "League"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlLeaguesLeague
        '
        Me.ddlLeaguesLeague.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlLeaguesLeague.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlLeaguesLeague.Location = New System.Drawing.Point(83, 32)
        Me.ddlLeaguesLeague.Name = "ddlLeaguesLeague"
        Me.ddlLeaguesLeague.Size = New System.Drawing.Size(132, 21)
        Me.ddlLeaguesLeague.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlLeaguesLeague, "Show the Selected League.")
        '
        'DGLeagues
        '
        Me.DGLeagues.AllowUserToAddRows = False
        Me.DGLeagues.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGLeagues.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGLeagues.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGLeagues.Location = New System.Drawing.Point(0, 80)
        Me.DGLeagues.MultiSelect = False
        Me.DGLeagues.Name = "DGLeagues"
        Me.DGLeagues.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGLeagues.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DGLeagues.Size = New System.Drawing.Size(687, 201)
        Me.DGLeagues.TabIndex = 64
        Me.DGLeagues.Text = "Team List"
        '
        'TeamsTab
        '
        Me.TeamsTab.BackColor = System.Drawing.Color.LightBlue
        Me.TeamsTab.Controls.Add(Me.grpBtnTeams)
        Me.TeamsTab.Controls.Add(Me.grpSelTeams)
        Me.TeamsTab.Controls.Add(Me.DGTeams)
        Me.TeamsTab.ImageIndex = 6
        Me.TeamsTab.Location = New System.Drawing.Point(4, 23)
        Me.TeamsTab.Name = "TeamsTab"
        Me.TeamsTab.Size = New System.Drawing.Size(1364, 381)
        Me.TeamsTab.TabIndex = 2
        Me.TeamsTab.Text = "Teams"
        Me.TeamsTab.ToolTipText = "List Teams"
        Me.TeamsTab.UseVisualStyleBackColor = True
        '
        'grpBtnTeams
        '
        Me.grpBtnTeams.Controls.Add(Me.btnCreateTeams)
        Me.grpBtnTeams.Controls.Add(Me.btnDeleteTeamsAll)
        Me.grpBtnTeams.Controls.Add(Me.btnDeleteTeamsAllDisplayed)
        Me.grpBtnTeams.Controls.Add(Me.btnDisplayTeams)
        Me.grpBtnTeams.Controls.Add(Me.btnDeleteTeams)
        Me.grpBtnTeams.Controls.Add(Me.btnAddTeams)
        Me.grpBtnTeams.Location = New System.Drawing.Point(87, 288)
        Me.grpBtnTeams.Name = "grpBtnTeams"
        Me.grpBtnTeams.Size = New System.Drawing.Size(621, 48)
        Me.grpBtnTeams.TabIndex = 57
        Me.grpBtnTeams.TabStop = False
        '
        'btnCreateTeams
        '
        Me.btnCreateTeams.Location = New System.Drawing.Point(497, 16)
        Me.btnCreateTeams.Name = "btnCreateTeams"
        Me.btnCreateTeams.Size = New System.Drawing.Size(100, 24)
        Me.btnCreateTeams.TabIndex = 61
        Me.btnCreateTeams.Text = "Create Teams"
        Me.ToolTip1.SetToolTip(Me.btnCreateTeams, "Add a TeamType for Every School/Club/Group")
        '
        'btnDeleteTeamsAll
        '
        Me.btnDeleteTeamsAll.Location = New System.Drawing.Point(411, 16)
        Me.btnDeleteTeamsAll.Name = "btnDeleteTeamsAll"
        Me.btnDeleteTeamsAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteTeamsAll.TabIndex = 60
        Me.btnDeleteTeamsAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteTeamsAll, "Delete all Teams")
        '
        'btnDeleteTeamsAllDisplayed
        '
        Me.btnDeleteTeamsAllDisplayed.Location = New System.Drawing.Point(281, 16)
        Me.btnDeleteTeamsAllDisplayed.Name = "btnDeleteTeamsAllDisplayed"
        Me.btnDeleteTeamsAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteTeamsAllDisplayed.TabIndex = 59
        Me.btnDeleteTeamsAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteTeamsAllDisplayed, "Delete all Teams.")
        '
        'btnDisplayTeams
        '
        Me.btnDisplayTeams.Location = New System.Drawing.Point(23, 16)
        Me.btnDisplayTeams.Name = "btnDisplayTeams"
        Me.btnDisplayTeams.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayTeams.TabIndex = 56
        Me.btnDisplayTeams.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayTeams, "Display or Edit the Team")
        '
        'btnDeleteTeams
        '
        Me.btnDeleteTeams.Location = New System.Drawing.Point(195, 16)
        Me.btnDeleteTeams.Name = "btnDeleteTeams"
        Me.btnDeleteTeams.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteTeams.TabIndex = 55
        Me.btnDeleteTeams.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteTeams, "Delete the currently selected Team.")
        '
        'btnAddTeams
        '
        Me.btnAddTeams.Location = New System.Drawing.Point(109, 16)
        Me.btnAddTeams.Name = "btnAddTeams"
        Me.btnAddTeams.Size = New System.Drawing.Size(75, 24)
        Me.btnAddTeams.TabIndex = 54
        Me.btnAddTeams.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddTeams, "Add a New Team")
        '
        'grpSelTeams
        '
        Me.grpSelTeams.Controls.Add(Me.cmbFunctionsTeams)
        Me.grpSelTeams.Controls.Add(Me.Label32)
        Me.grpSelTeams.Controls.Add(Me.btnShowAllTeams)
        Me.grpSelTeams.Controls.Add(Me.lblTeamsGridTitle)
        Me.grpSelTeams.Controls.Add(Me.Label7)
        Me.grpSelTeams.Controls.Add(Me.ddlTeamsClass)
        Me.grpSelTeams.Controls.Add(Me.Label8)
        Me.grpSelTeams.Controls.Add(Me.ddlTeamsSchClub)
        Me.grpSelTeams.Controls.Add(Me.Label9)
        Me.grpSelTeams.Controls.Add(Me.ddlTeamsTeamType)
        Me.grpSelTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelTeams.Location = New System.Drawing.Point(0, 0)
        Me.grpSelTeams.Name = "grpSelTeams"
        Me.grpSelTeams.Size = New System.Drawing.Size(1058, 78)
        Me.grpSelTeams.TabIndex = 56
        Me.grpSelTeams.TabStop = False
        Me.grpSelTeams.Text = "Display Teams"
        Me.ToolTip1.SetToolTip(Me.grpSelTeams, "Selectors restrict the available selections to only existing combinations")
        '
        'cmbFunctionsTeams
        '
        Me.cmbFunctionsTeams.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunctionsTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFunctionsTeams.Location = New System.Drawing.Point(452, 32)
        Me.cmbFunctionsTeams.Name = "cmbFunctionsTeams"
        Me.cmbFunctionsTeams.Size = New System.Drawing.Size(206, 21)
        Me.cmbFunctionsTeams.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.cmbFunctionsTeams, "Show Assignments with the Selected Function Condition.")
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(452, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(206, 16)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "Functions"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnShowAllTeams
        '
        Me.btnShowAllTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllTeams.Location = New System.Drawing.Point(8, 32)
        Me.btnShowAllTeams.Name = "btnShowAllTeams"
        Me.btnShowAllTeams.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllTeams.TabIndex = 25
        Me.btnShowAllTeams.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllTeams, "Remove constraints, Show All Teams")
        Me.btnShowAllTeams.UseVisualStyleBackColor = True
        '
        'lblTeamsGridTitle
        '
        Me.lblTeamsGridTitle.AutoSize = True
        Me.lblTeamsGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblTeamsGridTitle.Name = "lblTeamsGridTitle"
        Me.lblTeamsGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblTeamsGridTitle.TabIndex = 24
        Me.lblTeamsGridTitle.Text = "grid Heading"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(348, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Class"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlTeamsClass
        '
        Me.ddlTeamsClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlTeamsClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlTeamsClass.Location = New System.Drawing.Point(348, 32)
        Me.ddlTeamsClass.Name = "ddlTeamsClass"
        Me.ddlTeamsClass.Size = New System.Drawing.Size(104, 21)
        Me.ddlTeamsClass.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ddlTeamsClass, "Show Teams with the Selected Class.")
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(82, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "School/Club/Group"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlTeamsSchClub
        '
        Me.ddlTeamsSchClub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlTeamsSchClub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlTeamsSchClub.Location = New System.Drawing.Point(82, 32)
        Me.ddlTeamsSchClub.Name = "ddlTeamsSchClub"
        Me.ddlTeamsSchClub.Size = New System.Drawing.Size(134, 21)
        Me.ddlTeamsSchClub.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ddlTeamsSchClub, "Show Teams for the Selected School/Club/Group.")
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(216, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "League"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlTeamsTeamType
        '
        Me.ddlTeamsTeamType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlTeamsTeamType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlTeamsTeamType.Location = New System.Drawing.Point(216, 32)
        Me.ddlTeamsTeamType.Name = "ddlTeamsTeamType"
        Me.ddlTeamsTeamType.Size = New System.Drawing.Size(132, 21)
        Me.ddlTeamsTeamType.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlTeamsTeamType, "Show Teams with the Selected League.")
        '
        'DGTeams
        '
        Me.DGTeams.AllowUserToAddRows = False
        Me.DGTeams.AllowUserToResizeRows = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGTeams.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGTeams.Location = New System.Drawing.Point(0, 80)
        Me.DGTeams.MultiSelect = False
        Me.DGTeams.Name = "DGTeams"
        Me.DGTeams.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGTeams.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGTeams.Size = New System.Drawing.Size(687, 201)
        Me.DGTeams.TabIndex = 55
        Me.DGTeams.Text = "Team List"
        '
        'SitesTab
        '
        Me.SitesTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SitesTab.Controls.Add(Me.grpBtnSites)
        Me.SitesTab.Controls.Add(Me.grpSelSites)
        Me.SitesTab.Controls.Add(Me.DGSites)
        Me.SitesTab.ImageIndex = 5
        Me.SitesTab.Location = New System.Drawing.Point(4, 23)
        Me.SitesTab.Name = "SitesTab"
        Me.SitesTab.Size = New System.Drawing.Size(1364, 381)
        Me.SitesTab.TabIndex = 5
        Me.SitesTab.Text = "Sites"
        Me.SitesTab.ToolTipText = "List Sites"
        '
        'grpBtnSites
        '
        Me.grpBtnSites.Controls.Add(Me.btnDeleteSitesAll)
        Me.grpBtnSites.Controls.Add(Me.btnDeleteSitesAllDisplayed)
        Me.grpBtnSites.Controls.Add(Me.btnDisplaySites)
        Me.grpBtnSites.Controls.Add(Me.btnDeleteSites)
        Me.grpBtnSites.Controls.Add(Me.btnAddSites)
        Me.grpBtnSites.Location = New System.Drawing.Point(95, 291)
        Me.grpBtnSites.Name = "grpBtnSites"
        Me.grpBtnSites.Size = New System.Drawing.Size(513, 48)
        Me.grpBtnSites.TabIndex = 60
        Me.grpBtnSites.TabStop = False
        '
        'btnDeleteSitesAll
        '
        Me.btnDeleteSitesAll.Location = New System.Drawing.Point(411, 16)
        Me.btnDeleteSitesAll.Name = "btnDeleteSitesAll"
        Me.btnDeleteSitesAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteSitesAll.TabIndex = 60
        Me.btnDeleteSitesAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSitesAll, "Delete all Sites")
        '
        'btnDeleteSitesAllDisplayed
        '
        Me.btnDeleteSitesAllDisplayed.Location = New System.Drawing.Point(281, 16)
        Me.btnDeleteSitesAllDisplayed.Name = "btnDeleteSitesAllDisplayed"
        Me.btnDeleteSitesAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteSitesAllDisplayed.TabIndex = 59
        Me.btnDeleteSitesAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSitesAllDisplayed, "Delete all Sites Displayed")
        '
        'btnDisplaySites
        '
        Me.btnDisplaySites.Location = New System.Drawing.Point(23, 16)
        Me.btnDisplaySites.Name = "btnDisplaySites"
        Me.btnDisplaySites.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplaySites.TabIndex = 56
        Me.btnDisplaySites.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplaySites, "Display or Edit the Site")
        '
        'btnDeleteSites
        '
        Me.btnDeleteSites.Location = New System.Drawing.Point(195, 16)
        Me.btnDeleteSites.Name = "btnDeleteSites"
        Me.btnDeleteSites.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteSites.TabIndex = 55
        Me.btnDeleteSites.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSites, "Delete the currently selected Site.")
        '
        'btnAddSites
        '
        Me.btnAddSites.Location = New System.Drawing.Point(109, 16)
        Me.btnAddSites.Name = "btnAddSites"
        Me.btnAddSites.Size = New System.Drawing.Size(75, 24)
        Me.btnAddSites.TabIndex = 54
        Me.btnAddSites.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddSites, "Add a New Site")
        '
        'grpSelSites
        '
        Me.grpSelSites.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpSelSites.Controls.Add(Me.btnShowAllSites)
        Me.grpSelSites.Controls.Add(Me.lblSitesGridTitle)
        Me.grpSelSites.Controls.Add(Me.Label30)
        Me.grpSelSites.Controls.Add(Me.ddlSitesSchClub)
        Me.grpSelSites.Controls.Add(Me.Label31)
        Me.grpSelSites.Controls.Add(Me.ddlSitesSiteType)
        Me.grpSelSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelSites.Location = New System.Drawing.Point(0, 0)
        Me.grpSelSites.Name = "grpSelSites"
        Me.grpSelSites.Size = New System.Drawing.Size(1058, 78)
        Me.grpSelSites.TabIndex = 59
        Me.grpSelSites.TabStop = False
        Me.grpSelSites.Text = "Display Sites"
        Me.ToolTip1.SetToolTip(Me.grpSelSites, "Selectors restrict the available selections to only existing combinations")
        '
        'btnShowAllSites
        '
        Me.btnShowAllSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllSites.Location = New System.Drawing.Point(8, 32)
        Me.btnShowAllSites.Name = "btnShowAllSites"
        Me.btnShowAllSites.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllSites.TabIndex = 25
        Me.btnShowAllSites.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllSites, "Remove constraints, Show All Sites")
        Me.btnShowAllSites.UseVisualStyleBackColor = True
        '
        'lblSitesGridTitle
        '
        Me.lblSitesGridTitle.AutoSize = True
        Me.lblSitesGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblSitesGridTitle.Name = "lblSitesGridTitle"
        Me.lblSitesGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblSitesGridTitle.TabIndex = 24
        Me.lblSitesGridTitle.Text = "grid Heading"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(82, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(134, 16)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "School/Club/Group"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlSitesSchClub
        '
        Me.ddlSitesSchClub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSitesSchClub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlSitesSchClub.Location = New System.Drawing.Point(82, 32)
        Me.ddlSitesSchClub.Name = "ddlSitesSchClub"
        Me.ddlSitesSchClub.Size = New System.Drawing.Size(134, 21)
        Me.ddlSitesSchClub.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ddlSitesSchClub, "Show Sites for the Selected School/Club/Group.")
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(216, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(132, 16)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "GameSite"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlSitesSiteType
        '
        Me.ddlSitesSiteType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSitesSiteType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlSitesSiteType.Location = New System.Drawing.Point(216, 32)
        Me.ddlSitesSiteType.Name = "ddlSitesSiteType"
        Me.ddlSitesSiteType.Size = New System.Drawing.Size(132, 21)
        Me.ddlSitesSiteType.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlSitesSiteType, "Show Sites with the Selected GameSite.")
        '
        'DGSites
        '
        Me.DGSites.AllowUserToAddRows = False
        Me.DGSites.AllowUserToResizeRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGSites.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DGSites.Location = New System.Drawing.Point(0, 80)
        Me.DGSites.MultiSelect = False
        Me.DGSites.Name = "DGSites"
        Me.DGSites.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGSites.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DGSites.Size = New System.Drawing.Size(687, 201)
        Me.DGSites.TabIndex = 58
        Me.DGSites.Text = "Team List"
        '
        'GamesTab
        '
        Me.GamesTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GamesTab.Controls.Add(Me.grpBtnGames)
        Me.GamesTab.Controls.Add(Me.grpSelGames)
        Me.GamesTab.Controls.Add(Me.DGGames)
        Me.GamesTab.ImageIndex = 3
        Me.GamesTab.Location = New System.Drawing.Point(4, 23)
        Me.GamesTab.Name = "GamesTab"
        Me.GamesTab.Size = New System.Drawing.Size(1364, 381)
        Me.GamesTab.TabIndex = 3
        Me.GamesTab.Text = "Games"
        Me.GamesTab.ToolTipText = "List Games"
        Me.GamesTab.UseVisualStyleBackColor = True
        '
        'grpBtnGames
        '
        Me.grpBtnGames.Controls.Add(Me.btnCreateGames)
        Me.grpBtnGames.Controls.Add(Me.btnDeleteGamesAll)
        Me.grpBtnGames.Controls.Add(Me.btnDeleteGamesAllDisplayed)
        Me.grpBtnGames.Controls.Add(Me.btnDisplayGames)
        Me.grpBtnGames.Controls.Add(Me.btnDeleteGames)
        Me.grpBtnGames.Controls.Add(Me.btnAddGames)
        Me.grpBtnGames.Location = New System.Drawing.Point(90, 297)
        Me.grpBtnGames.Name = "grpBtnGames"
        Me.grpBtnGames.Size = New System.Drawing.Size(621, 48)
        Me.grpBtnGames.TabIndex = 57
        Me.grpBtnGames.TabStop = False
        '
        'btnCreateGames
        '
        Me.btnCreateGames.Location = New System.Drawing.Point(497, 16)
        Me.btnCreateGames.Name = "btnCreateGames"
        Me.btnCreateGames.Size = New System.Drawing.Size(100, 24)
        Me.btnCreateGames.TabIndex = 62
        Me.btnCreateGames.Text = "Create Games"
        Me.ToolTip1.SetToolTip(Me.btnCreateGames, "Add a Group of Games")
        '
        'btnDeleteGamesAll
        '
        Me.btnDeleteGamesAll.Location = New System.Drawing.Point(411, 16)
        Me.btnDeleteGamesAll.Name = "btnDeleteGamesAll"
        Me.btnDeleteGamesAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteGamesAll.TabIndex = 58
        Me.btnDeleteGamesAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteGamesAll, "Delete all Games.")
        '
        'btnDeleteGamesAllDisplayed
        '
        Me.btnDeleteGamesAllDisplayed.Location = New System.Drawing.Point(281, 16)
        Me.btnDeleteGamesAllDisplayed.Name = "btnDeleteGamesAllDisplayed"
        Me.btnDeleteGamesAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteGamesAllDisplayed.TabIndex = 57
        Me.btnDeleteGamesAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteGamesAllDisplayed, "Delete all Games in the current display list.")
        '
        'btnDisplayGames
        '
        Me.btnDisplayGames.Location = New System.Drawing.Point(23, 16)
        Me.btnDisplayGames.Name = "btnDisplayGames"
        Me.btnDisplayGames.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayGames.TabIndex = 56
        Me.btnDisplayGames.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayGames, "Display or Edit the Game")
        '
        'btnDeleteGames
        '
        Me.btnDeleteGames.Location = New System.Drawing.Point(195, 16)
        Me.btnDeleteGames.Name = "btnDeleteGames"
        Me.btnDeleteGames.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteGames.TabIndex = 55
        Me.btnDeleteGames.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteGames, "Delete the currently selected Game.")
        '
        'btnAddGames
        '
        Me.btnAddGames.Location = New System.Drawing.Point(109, 16)
        Me.btnAddGames.Name = "btnAddGames"
        Me.btnAddGames.Size = New System.Drawing.Size(75, 24)
        Me.btnAddGames.TabIndex = 54
        Me.btnAddGames.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddGames, "Add a New Game.")
        '
        'grpSelGames
        '
        Me.grpSelGames.Controls.Add(Me.Label39)
        Me.grpSelGames.Controls.Add(Me.ddlGamesGameType)
        Me.grpSelGames.Controls.Add(Me.ddlGamesOnOrAfter)
        Me.grpSelGames.Controls.Add(Me.Label28)
        Me.grpSelGames.Controls.Add(Me.ddlGamesGameSite)
        Me.grpSelGames.Controls.Add(Me.chkGamesHomeOnly)
        Me.grpSelGames.Controls.Add(Me.Label27)
        Me.grpSelGames.Controls.Add(Me.ddlGamesGame_ID)
        Me.grpSelGames.Controls.Add(Me.Label18)
        Me.grpSelGames.Controls.Add(Me.ddlGamesTeamType)
        Me.grpSelGames.Controls.Add(Me.btnShowAllGames)
        Me.grpSelGames.Controls.Add(Me.lblGamesGridTitle)
        Me.grpSelGames.Controls.Add(Me.Label17)
        Me.grpSelGames.Controls.Add(Me.ddlGamesDate)
        Me.grpSelGames.Controls.Add(Me.Label15)
        Me.grpSelGames.Controls.Add(Me.ddlGamesTeam)
        Me.grpSelGames.Controls.Add(Me.cmbFunctionsGames)
        Me.grpSelGames.Controls.Add(Me.Label14)
        Me.grpSelGames.Controls.Add(Me.Label10)
        Me.grpSelGames.Controls.Add(Me.ddlGamesStatus)
        Me.grpSelGames.Controls.Add(Me.Label11)
        Me.grpSelGames.Controls.Add(Me.ddlGamesSchClub)
        Me.grpSelGames.Controls.Add(Me.Label12)
        Me.grpSelGames.Controls.Add(Me.ddlGamesRef)
        Me.grpSelGames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelGames.Location = New System.Drawing.Point(0, 0)
        Me.grpSelGames.Name = "grpSelGames"
        Me.grpSelGames.Size = New System.Drawing.Size(1361, 78)
        Me.grpSelGames.TabIndex = 56
        Me.grpSelGames.TabStop = False
        Me.grpSelGames.Text = "Display Games"
        Me.ToolTip1.SetToolTip(Me.grpSelGames, "Selectors restrict the available selections to only existing combinations")
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(853, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(101, 16)
        Me.Label39.TabIndex = 36
        Me.Label39.Text = "GameType"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesGameType
        '
        Me.ddlGamesGameType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesGameType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesGameType.Location = New System.Drawing.Point(853, 32)
        Me.ddlGamesGameType.Name = "ddlGamesGameType"
        Me.ddlGamesGameType.Size = New System.Drawing.Size(101, 21)
        Me.ddlGamesGameType.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ddlGamesGameType, "Show Games for the Selected GameType")
        '
        'ddlGamesOnOrAfter
        '
        Me.ddlGamesOnOrAfter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesOnOrAfter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesOnOrAfter.Location = New System.Drawing.Point(606, 32)
        Me.ddlGamesOnOrAfter.Name = "ddlGamesOnOrAfter"
        Me.ddlGamesOnOrAfter.Size = New System.Drawing.Size(94, 21)
        Me.ddlGamesOnOrAfter.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ddlGamesOnOrAfter, "Show Games on the Selected Date.")
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(700, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(156, 16)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "GameSite"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesGameSite
        '
        Me.ddlGamesGameSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesGameSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesGameSite.Location = New System.Drawing.Point(700, 32)
        Me.ddlGamesGameSite.Name = "ddlGamesGameSite"
        Me.ddlGamesGameSite.Size = New System.Drawing.Size(156, 21)
        Me.ddlGamesGameSite.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ddlGamesGameSite, "Show Games for the Selected GameSite Name")
        '
        'chkGamesHomeOnly
        '
        Me.chkGamesHomeOnly.AutoSize = True
        Me.chkGamesHomeOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGamesHomeOnly.Location = New System.Drawing.Point(426, 55)
        Me.chkGamesHomeOnly.Name = "chkGamesHomeOnly"
        Me.chkGamesHomeOnly.Size = New System.Drawing.Size(114, 17)
        Me.chkGamesHomeOnly.TabIndex = 31
        Me.chkGamesHomeOnly.Text = "Home Games Only"
        Me.ToolTip1.SetToolTip(Me.chkGamesHomeOnly, "Home Games Only for Team or School/Club/Group")
        Me.chkGamesHomeOnly.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(82, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(58, 16)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "GID"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesGame_ID
        '
        Me.ddlGamesGame_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesGame_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesGame_ID.Location = New System.Drawing.Point(82, 32)
        Me.ddlGamesGame_ID.Name = "ddlGamesGame_ID"
        Me.ddlGamesGame_ID.Size = New System.Drawing.Size(58, 21)
        Me.ddlGamesGame_ID.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.ddlGamesGame_ID, "Show Games with the Selected Game_ID.")
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(288, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(135, 16)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "League"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesTeamType
        '
        Me.ddlGamesTeamType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesTeamType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesTeamType.Location = New System.Drawing.Point(288, 32)
        Me.ddlGamesTeamType.Name = "ddlGamesTeamType"
        Me.ddlGamesTeamType.Size = New System.Drawing.Size(135, 21)
        Me.ddlGamesTeamType.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ddlGamesTeamType, "Show Games for the Selected League.")
        '
        'btnShowAllGames
        '
        Me.btnShowAllGames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllGames.Location = New System.Drawing.Point(8, 32)
        Me.btnShowAllGames.Name = "btnShowAllGames"
        Me.btnShowAllGames.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllGames.TabIndex = 24
        Me.btnShowAllGames.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllGames, "Remove constraints, Show All Games")
        Me.btnShowAllGames.UseVisualStyleBackColor = True
        '
        'lblGamesGridTitle
        '
        Me.lblGamesGridTitle.AutoSize = True
        Me.lblGamesGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblGamesGridTitle.Name = "lblGamesGridTitle"
        Me.lblGamesGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblGamesGridTitle.TabIndex = 23
        Me.lblGamesGridTitle.Text = "grid Heading"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(606, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 16)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Date"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesDate
        '
        Me.ddlGamesDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesDate.Location = New System.Drawing.Point(606, 53)
        Me.ddlGamesDate.Name = "ddlGamesDate"
        Me.ddlGamesDate.Size = New System.Drawing.Size(94, 21)
        Me.ddlGamesDate.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.ddlGamesDate, "Show Games on the Selected Date.")
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(423, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(183, 16)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Team"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesTeam
        '
        Me.ddlGamesTeam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesTeam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesTeam.Location = New System.Drawing.Point(423, 32)
        Me.ddlGamesTeam.Name = "ddlGamesTeam"
        Me.ddlGamesTeam.Size = New System.Drawing.Size(183, 21)
        Me.ddlGamesTeam.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.ddlGamesTeam, "Show Games for the Selected Team.")
        '
        'cmbFunctionsGames
        '
        Me.cmbFunctionsGames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunctionsGames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFunctionsGames.Location = New System.Drawing.Point(1136, 32)
        Me.cmbFunctionsGames.Name = "cmbFunctionsGames"
        Me.cmbFunctionsGames.Size = New System.Drawing.Size(184, 21)
        Me.cmbFunctionsGames.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.cmbFunctionsGames, "Show Games with the Selected Function Condition.")
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(1136, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(184, 16)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Functions"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(953, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Status"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesStatus
        '
        Me.ddlGamesStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesStatus.Location = New System.Drawing.Point(953, 32)
        Me.ddlGamesStatus.Name = "ddlGamesStatus"
        Me.ddlGamesStatus.Size = New System.Drawing.Size(52, 21)
        Me.ddlGamesStatus.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ddlGamesStatus, "Show Games with the Selected Status.")
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(140, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "School/Club/Group"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesSchClub
        '
        Me.ddlGamesSchClub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesSchClub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesSchClub.Location = New System.Drawing.Point(140, 32)
        Me.ddlGamesSchClub.Name = "ddlGamesSchClub"
        Me.ddlGamesSchClub.Size = New System.Drawing.Size(148, 21)
        Me.ddlGamesSchClub.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ddlGamesSchClub, "Show Games for the Selected School/Club/Group.")
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(1005, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(131, 16)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Ref"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesRef
        '
        Me.ddlGamesRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesRef.Location = New System.Drawing.Point(1005, 32)
        Me.ddlGamesRef.Name = "ddlGamesRef"
        Me.ddlGamesRef.Size = New System.Drawing.Size(131, 21)
        Me.ddlGamesRef.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlGamesRef, "Show Games for the Selected Ref.")
        '
        'DGGames
        '
        Me.DGGames.AllowUserToAddRows = False
        Me.DGGames.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGGames.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DGGames.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGGames.Location = New System.Drawing.Point(3, 89)
        Me.DGGames.Name = "DGGames"
        Me.DGGames.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGGames.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DGGames.Size = New System.Drawing.Size(687, 201)
        Me.DGGames.TabIndex = 55
        '
        'AsssTab
        '
        Me.AsssTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AsssTab.Controls.Add(Me.grpBtnAsss)
        Me.AsssTab.Controls.Add(Me.DGAsss)
        Me.AsssTab.Controls.Add(Me.grpSelAsss)
        Me.AsssTab.ImageIndex = 4
        Me.AsssTab.Location = New System.Drawing.Point(4, 23)
        Me.AsssTab.Name = "AsssTab"
        Me.AsssTab.Size = New System.Drawing.Size(1364, 381)
        Me.AsssTab.TabIndex = 4
        Me.AsssTab.Text = "Assignments"
        Me.AsssTab.ToolTipText = "List Assignments"
        Me.AsssTab.UseVisualStyleBackColor = True
        '
        'grpBtnAsss
        '
        Me.grpBtnAsss.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpBtnAsss.Controls.Add(Me.btnSetAssignments)
        Me.grpBtnAsss.Controls.Add(Me.btnClearAsssAll)
        Me.grpBtnAsss.Controls.Add(Me.btnClearAsssAllDisplayed)
        Me.grpBtnAsss.Controls.Add(Me.btnDisplayAsss)
        Me.grpBtnAsss.Controls.Add(Me.btnClearAsss)
        Me.grpBtnAsss.Location = New System.Drawing.Point(101, 311)
        Me.grpBtnAsss.Name = "grpBtnAsss"
        Me.grpBtnAsss.Size = New System.Drawing.Size(529, 48)
        Me.grpBtnAsss.TabIndex = 59
        Me.grpBtnAsss.TabStop = False
        '
        'btnSetAssignments
        '
        Me.btnSetAssignments.Location = New System.Drawing.Point(408, 16)
        Me.btnSetAssignments.Name = "btnSetAssignments"
        Me.btnSetAssignments.Size = New System.Drawing.Size(100, 24)
        Me.btnSetAssignments.TabIndex = 63
        Me.btnSetAssignments.Text = "Set Assignments"
        Me.ToolTip1.SetToolTip(Me.btnSetAssignments, "Set a Group of Assignment Values")
        '
        'btnClearAsssAll
        '
        Me.btnClearAsssAll.Location = New System.Drawing.Point(322, 16)
        Me.btnClearAsssAll.Name = "btnClearAsssAll"
        Me.btnClearAsssAll.Size = New System.Drawing.Size(75, 24)
        Me.btnClearAsssAll.TabIndex = 58
        Me.btnClearAsssAll.Text = "Clear All"
        Me.ToolTip1.SetToolTip(Me.btnClearAsssAll, "Clear all Assignments.")
        '
        'btnClearAsssAllDisplayed
        '
        Me.btnClearAsssAllDisplayed.Location = New System.Drawing.Point(192, 16)
        Me.btnClearAsssAllDisplayed.Name = "btnClearAsssAllDisplayed"
        Me.btnClearAsssAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnClearAsssAllDisplayed.TabIndex = 57
        Me.btnClearAsssAllDisplayed.Text = "Clear All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnClearAsssAllDisplayed, "Clear all Assignments in the current display list.")
        '
        'btnDisplayAsss
        '
        Me.btnDisplayAsss.Location = New System.Drawing.Point(20, 16)
        Me.btnDisplayAsss.Name = "btnDisplayAsss"
        Me.btnDisplayAsss.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayAsss.TabIndex = 56
        Me.btnDisplayAsss.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayAsss, "Display or Edit the Assignment")
        '
        'btnClearAsss
        '
        Me.btnClearAsss.Location = New System.Drawing.Point(106, 16)
        Me.btnClearAsss.Name = "btnClearAsss"
        Me.btnClearAsss.Size = New System.Drawing.Size(75, 24)
        Me.btnClearAsss.TabIndex = 55
        Me.btnClearAsss.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnClearAsss, "Clear the currently selected Assignment.")
        '
        'DGAsss
        '
        Me.DGAsss.AllowUserToAddRows = False
        Me.DGAsss.AllowUserToResizeRows = False
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGAsss.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DGAsss.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGAsss.Location = New System.Drawing.Point(21, 91)
        Me.DGAsss.Name = "DGAsss"
        Me.DGAsss.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGAsss.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DGAsss.Size = New System.Drawing.Size(687, 201)
        Me.DGAsss.TabIndex = 58
        '
        'grpSelAsss
        '
        Me.grpSelAsss.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSelAsss.Controls.Add(Me.Label40)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssGameType)
        Me.grpSelAsss.Controls.Add(Me.lblAmtNotPaid)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssOnOrAfter)
        Me.grpSelAsss.Controls.Add(Me.Label29)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssGameSite)
        Me.grpSelAsss.Controls.Add(Me.chkAsssHomeOnly)
        Me.grpSelAsss.Controls.Add(Me.Label20)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssGame_ID)
        Me.grpSelAsss.Controls.Add(Me.Label19)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssTeamType)
        Me.grpSelAsss.Controls.Add(Me.btnShowAllAsss)
        Me.grpSelAsss.Controls.Add(Me.lblAsssGridTitle)
        Me.grpSelAsss.Controls.Add(Me.Label21)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssDate)
        Me.grpSelAsss.Controls.Add(Me.Label22)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssTeam)
        Me.grpSelAsss.Controls.Add(Me.cmbFunctionsAsss)
        Me.grpSelAsss.Controls.Add(Me.Label23)
        Me.grpSelAsss.Controls.Add(Me.Label24)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssStatus)
        Me.grpSelAsss.Controls.Add(Me.Label25)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssSchClub)
        Me.grpSelAsss.Controls.Add(Me.Label26)
        Me.grpSelAsss.Controls.Add(Me.ddlAsssRef)
        Me.grpSelAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelAsss.Location = New System.Drawing.Point(0, 0)
        Me.grpSelAsss.Name = "grpSelAsss"
        Me.grpSelAsss.Size = New System.Drawing.Size(1364, 78)
        Me.grpSelAsss.TabIndex = 57
        Me.grpSelAsss.TabStop = False
        Me.grpSelAsss.Text = "Display Assignments"
        Me.ToolTip1.SetToolTip(Me.grpSelAsss, "Selectors restrict the available selections to only existing combinations")
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(837, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(69, 16)
        Me.Label40.TabIndex = 39
        Me.Label40.Text = "GameType"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlAsssGameType
        '
        Me.ddlAsssGameType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssGameType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssGameType.Location = New System.Drawing.Point(837, 32)
        Me.ddlAsssGameType.Name = "ddlAsssGameType"
        Me.ddlAsssGameType.Size = New System.Drawing.Size(69, 21)
        Me.ddlAsssGameType.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.ddlAsssGameType, "Show Games for the Selected GameType")
        '
        'lblAmtNotPaid
        '
        Me.lblAmtNotPaid.BackColor = System.Drawing.Color.White
        Me.lblAmtNotPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAmtNotPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmtNotPaid.Location = New System.Drawing.Point(1325, 32)
        Me.lblAmtNotPaid.Name = "lblAmtNotPaid"
        Me.lblAmtNotPaid.Size = New System.Drawing.Size(100, 20)
        Me.lblAmtNotPaid.TabIndex = 37
        Me.lblAmtNotPaid.Text = "test"
        Me.ToolTip1.SetToolTip(Me.lblAmtNotPaid, "Total (non Canceled) Fees")
        Me.lblAmtNotPaid.Visible = False
        '
        'ddlAsssOnOrAfter
        '
        Me.ddlAsssOnOrAfter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssOnOrAfter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssOnOrAfter.Location = New System.Drawing.Point(606, 32)
        Me.ddlAsssOnOrAfter.Name = "ddlAsssOnOrAfter"
        Me.ddlAsssOnOrAfter.Size = New System.Drawing.Size(94, 21)
        Me.ddlAsssOnOrAfter.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.ddlAsssOnOrAfter, "Show Assignments on the Selected Date.")
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(700, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(137, 16)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "GameSite"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlAsssGameSite
        '
        Me.ddlAsssGameSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssGameSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssGameSite.Location = New System.Drawing.Point(700, 32)
        Me.ddlAsssGameSite.Name = "ddlAsssGameSite"
        Me.ddlAsssGameSite.Size = New System.Drawing.Size(137, 21)
        Me.ddlAsssGameSite.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ddlAsssGameSite, "Show Games for the Selected GameSite Name")
        '
        'chkAsssHomeOnly
        '
        Me.chkAsssHomeOnly.AutoSize = True
        Me.chkAsssHomeOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAsssHomeOnly.Location = New System.Drawing.Point(423, 55)
        Me.chkAsssHomeOnly.Name = "chkAsssHomeOnly"
        Me.chkAsssHomeOnly.Size = New System.Drawing.Size(114, 17)
        Me.chkAsssHomeOnly.TabIndex = 29
        Me.chkAsssHomeOnly.Text = "Home Games Only"
        Me.ToolTip1.SetToolTip(Me.chkAsssHomeOnly, "Home Games Only for Team or School/Club/Group")
        Me.chkAsssHomeOnly.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(82, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 16)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "GID"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlAsssGame_ID
        '
        Me.ddlAsssGame_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssGame_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssGame_ID.Location = New System.Drawing.Point(82, 32)
        Me.ddlAsssGame_ID.Name = "ddlAsssGame_ID"
        Me.ddlAsssGame_ID.Size = New System.Drawing.Size(58, 21)
        Me.ddlAsssGame_ID.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.ddlAsssGame_ID, "Show Assignments with the Selected Game_ID.")
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(288, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(135, 16)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "League"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlAsssTeamType
        '
        Me.ddlAsssTeamType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssTeamType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssTeamType.Location = New System.Drawing.Point(288, 32)
        Me.ddlAsssTeamType.Name = "ddlAsssTeamType"
        Me.ddlAsssTeamType.Size = New System.Drawing.Size(135, 21)
        Me.ddlAsssTeamType.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ddlAsssTeamType, "Show Assignments for the Selected League.")
        '
        'btnShowAllAsss
        '
        Me.btnShowAllAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllAsss.Location = New System.Drawing.Point(8, 32)
        Me.btnShowAllAsss.Name = "btnShowAllAsss"
        Me.btnShowAllAsss.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllAsss.TabIndex = 24
        Me.btnShowAllAsss.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllAsss, "Remove constraints, Show All Assignments")
        Me.btnShowAllAsss.UseVisualStyleBackColor = True
        '
        'lblAsssGridTitle
        '
        Me.lblAsssGridTitle.AutoSize = True
        Me.lblAsssGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblAsssGridTitle.Name = "lblAsssGridTitle"
        Me.lblAsssGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblAsssGridTitle.TabIndex = 23
        Me.lblAsssGridTitle.Text = "grid Heading"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(606, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 16)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Date"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlAsssDate
        '
        Me.ddlAsssDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssDate.Location = New System.Drawing.Point(606, 53)
        Me.ddlAsssDate.Name = "ddlAsssDate"
        Me.ddlAsssDate.Size = New System.Drawing.Size(94, 21)
        Me.ddlAsssDate.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.ddlAsssDate, "Show Assignments on the Selected Date.")
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(423, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(183, 16)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Team"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlAsssTeam
        '
        Me.ddlAsssTeam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssTeam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssTeam.Location = New System.Drawing.Point(423, 32)
        Me.ddlAsssTeam.Name = "ddlAsssTeam"
        Me.ddlAsssTeam.Size = New System.Drawing.Size(183, 21)
        Me.ddlAsssTeam.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.ddlAsssTeam, "Show Assignments for the Selected Team.")
        '
        'cmbFunctionsAsss
        '
        Me.cmbFunctionsAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunctionsAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFunctionsAsss.Location = New System.Drawing.Point(1087, 32)
        Me.cmbFunctionsAsss.Name = "cmbFunctionsAsss"
        Me.cmbFunctionsAsss.Size = New System.Drawing.Size(235, 21)
        Me.cmbFunctionsAsss.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.cmbFunctionsAsss, "Show Assignments with the Selected Function Condition.")
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1087, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(206, 16)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Functions"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(904, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 16)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Status"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlAsssStatus
        '
        Me.ddlAsssStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssStatus.Location = New System.Drawing.Point(906, 32)
        Me.ddlAsssStatus.Name = "ddlAsssStatus"
        Me.ddlAsssStatus.Size = New System.Drawing.Size(49, 21)
        Me.ddlAsssStatus.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ddlAsssStatus, "Show Assignments with the Selected Status.")
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(140, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(148, 16)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "School/Club/Group"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlAsssSchClub
        '
        Me.ddlAsssSchClub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssSchClub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssSchClub.Location = New System.Drawing.Point(140, 32)
        Me.ddlAsssSchClub.Name = "ddlAsssSchClub"
        Me.ddlAsssSchClub.Size = New System.Drawing.Size(148, 21)
        Me.ddlAsssSchClub.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ddlAsssSchClub, "Show Assignments for the Selected School/Club/Group.")
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(956, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(131, 16)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Ref"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlAsssRef
        '
        Me.ddlAsssRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAsssRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlAsssRef.Location = New System.Drawing.Point(956, 32)
        Me.ddlAsssRef.Name = "ddlAsssRef"
        Me.ddlAsssRef.Size = New System.Drawing.Size(131, 21)
        Me.ddlAsssRef.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlAsssRef, "Show Assignments for the Selected Ref.")
        '
        'PlayersTab
        '
        Me.PlayersTab.BackColor = System.Drawing.Color.Aquamarine
        Me.PlayersTab.Controls.Add(Me.grpBtnPlayers)
        Me.PlayersTab.Controls.Add(Me.grpSelPlayers)
        Me.PlayersTab.Controls.Add(Me.DGPlayers)
        Me.PlayersTab.ImageIndex = 2
        Me.PlayersTab.Location = New System.Drawing.Point(4, 23)
        Me.PlayersTab.Name = "PlayersTab"
        Me.PlayersTab.Size = New System.Drawing.Size(1364, 381)
        Me.PlayersTab.TabIndex = 6
        Me.PlayersTab.Text = "Players"
        Me.PlayersTab.ToolTipText = "List Players"
        '
        'grpBtnPlayers
        '
        Me.grpBtnPlayers.Controls.Add(Me.btnDeletePlayersAll)
        Me.grpBtnPlayers.Controls.Add(Me.btnDeletePlayersAllDisplayed)
        Me.grpBtnPlayers.Controls.Add(Me.btnDisplayPlayers)
        Me.grpBtnPlayers.Controls.Add(Me.btnDeletePlayers)
        Me.grpBtnPlayers.Controls.Add(Me.btnAddPlayers)
        Me.grpBtnPlayers.Location = New System.Drawing.Point(90, 291)
        Me.grpBtnPlayers.Name = "grpBtnPlayers"
        Me.grpBtnPlayers.Size = New System.Drawing.Size(621, 48)
        Me.grpBtnPlayers.TabIndex = 60
        Me.grpBtnPlayers.TabStop = False
        '
        'btnDeletePlayersAll
        '
        Me.btnDeletePlayersAll.Location = New System.Drawing.Point(411, 16)
        Me.btnDeletePlayersAll.Name = "btnDeletePlayersAll"
        Me.btnDeletePlayersAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeletePlayersAll.TabIndex = 60
        Me.btnDeletePlayersAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeletePlayersAll, "Delete all Players")
        '
        'btnDeletePlayersAllDisplayed
        '
        Me.btnDeletePlayersAllDisplayed.Location = New System.Drawing.Point(281, 16)
        Me.btnDeletePlayersAllDisplayed.Name = "btnDeletePlayersAllDisplayed"
        Me.btnDeletePlayersAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeletePlayersAllDisplayed.TabIndex = 59
        Me.btnDeletePlayersAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeletePlayersAllDisplayed, "Delete all Players.")
        '
        'btnDisplayPlayers
        '
        Me.btnDisplayPlayers.Location = New System.Drawing.Point(23, 16)
        Me.btnDisplayPlayers.Name = "btnDisplayPlayers"
        Me.btnDisplayPlayers.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayPlayers.TabIndex = 56
        Me.btnDisplayPlayers.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayPlayers, "Display or Edit the Player")
        '
        'btnDeletePlayers
        '
        Me.btnDeletePlayers.Location = New System.Drawing.Point(195, 16)
        Me.btnDeletePlayers.Name = "btnDeletePlayers"
        Me.btnDeletePlayers.Size = New System.Drawing.Size(75, 24)
        Me.btnDeletePlayers.TabIndex = 55
        Me.btnDeletePlayers.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeletePlayers, "Delete the currently selected Player.")
        '
        'btnAddPlayers
        '
        Me.btnAddPlayers.Location = New System.Drawing.Point(109, 16)
        Me.btnAddPlayers.Name = "btnAddPlayers"
        Me.btnAddPlayers.Size = New System.Drawing.Size(75, 24)
        Me.btnAddPlayers.TabIndex = 54
        Me.btnAddPlayers.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddPlayers, "Add a New Player")
        '
        'grpSelPlayers
        '
        Me.grpSelPlayers.Controls.Add(Me.chkPlayersShowImage)
        Me.grpSelPlayers.Controls.Add(Me.Label34)
        Me.grpSelPlayers.Controls.Add(Me.ddlPlayersSchClub)
        Me.grpSelPlayers.Controls.Add(Me.Label38)
        Me.grpSelPlayers.Controls.Add(Me.ddlPlayersTeamType)
        Me.grpSelPlayers.Controls.Add(Me.ddlPlayersPosition)
        Me.grpSelPlayers.Controls.Add(Me.Label33)
        Me.grpSelPlayers.Controls.Add(Me.btnShowAllPlayers)
        Me.grpSelPlayers.Controls.Add(Me.lblPlayersGridTitle)
        Me.grpSelPlayers.Controls.Add(Me.Label35)
        Me.grpSelPlayers.Controls.Add(Me.ddlPlayersTeam)
        Me.grpSelPlayers.Controls.Add(Me.Label36)
        Me.grpSelPlayers.Controls.Add(Me.ddlPlayersNickName)
        Me.grpSelPlayers.Controls.Add(Me.Label37)
        Me.grpSelPlayers.Controls.Add(Me.ddlPlayersClass)
        Me.grpSelPlayers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelPlayers.Location = New System.Drawing.Point(0, 0)
        Me.grpSelPlayers.Name = "grpSelPlayers"
        Me.grpSelPlayers.Size = New System.Drawing.Size(1058, 78)
        Me.grpSelPlayers.TabIndex = 59
        Me.grpSelPlayers.TabStop = False
        Me.grpSelPlayers.Text = "Display Players"
        Me.ToolTip1.SetToolTip(Me.grpSelPlayers, "Selectors restrict the available selections to only existing combinations")
        '
        'chkPlayersShowImage
        '
        Me.chkPlayersShowImage.AutoSize = True
        Me.chkPlayersShowImage.Location = New System.Drawing.Point(146, 55)
        Me.chkPlayersShowImage.Name = "chkPlayersShowImage"
        Me.chkPlayersShowImage.Size = New System.Drawing.Size(85, 17)
        Me.chkPlayersShowImage.TabIndex = 32
        Me.chkPlayersShowImage.Text = "Show Image"
        Me.chkPlayersShowImage.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(253, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(134, 16)
        Me.Label34.TabIndex = 31
        Me.Label34.Text = "School/Club/Group"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlPlayersSchClub
        '
        Me.ddlPlayersSchClub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlPlayersSchClub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlPlayersSchClub.Location = New System.Drawing.Point(253, 32)
        Me.ddlPlayersSchClub.Name = "ddlPlayersSchClub"
        Me.ddlPlayersSchClub.Size = New System.Drawing.Size(134, 21)
        Me.ddlPlayersSchClub.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ddlPlayersSchClub, "Show Players for the Selected School/Club/Group.")
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(387, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(132, 16)
        Me.Label38.TabIndex = 29
        Me.Label38.Text = "League"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlPlayersTeamType
        '
        Me.ddlPlayersTeamType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlPlayersTeamType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlPlayersTeamType.Location = New System.Drawing.Point(387, 32)
        Me.ddlPlayersTeamType.Name = "ddlPlayersTeamType"
        Me.ddlPlayersTeamType.Size = New System.Drawing.Size(132, 21)
        Me.ddlPlayersTeamType.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.ddlPlayersTeamType, "Show Players with the Selected League.")
        '
        'ddlPlayersPosition
        '
        Me.ddlPlayersPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlPlayersPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlPlayersPosition.Location = New System.Drawing.Point(653, 32)
        Me.ddlPlayersPosition.Name = "ddlPlayersPosition"
        Me.ddlPlayersPosition.Size = New System.Drawing.Size(106, 21)
        Me.ddlPlayersPosition.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.ddlPlayersPosition, "Show Players with the Selected Position.")
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(653, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(106, 16)
        Me.Label33.TabIndex = 26
        Me.Label33.Text = "Position"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnShowAllPlayers
        '
        Me.btnShowAllPlayers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllPlayers.Location = New System.Drawing.Point(8, 32)
        Me.btnShowAllPlayers.Name = "btnShowAllPlayers"
        Me.btnShowAllPlayers.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllPlayers.TabIndex = 25
        Me.btnShowAllPlayers.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllPlayers, "Remove constraints, Show All Players")
        Me.btnShowAllPlayers.UseVisualStyleBackColor = True
        '
        'lblPlayersGridTitle
        '
        Me.lblPlayersGridTitle.AutoSize = True
        Me.lblPlayersGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblPlayersGridTitle.Name = "lblPlayersGridTitle"
        Me.lblPlayersGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblPlayersGridTitle.TabIndex = 24
        Me.lblPlayersGridTitle.Text = "grid Heading"
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(82, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(171, 16)
        Me.Label35.TabIndex = 12
        Me.Label35.Text = "Team"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlPlayersTeam
        '
        Me.ddlPlayersTeam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlPlayersTeam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlPlayersTeam.Location = New System.Drawing.Point(82, 32)
        Me.ddlPlayersTeam.Name = "ddlPlayersTeam"
        Me.ddlPlayersTeam.Size = New System.Drawing.Size(171, 21)
        Me.ddlPlayersTeam.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ddlPlayersTeam, "Show Players with the Selected Team.")
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(519, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(134, 16)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "NickName"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlPlayersNickName
        '
        Me.ddlPlayersNickName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlPlayersNickName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlPlayersNickName.Location = New System.Drawing.Point(519, 32)
        Me.ddlPlayersNickName.Name = "ddlPlayersNickName"
        Me.ddlPlayersNickName.Size = New System.Drawing.Size(134, 21)
        Me.ddlPlayersNickName.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ddlPlayersNickName, "Show Players for the Selected NickName.")
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(759, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(69, 16)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "Class"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlPlayersClass
        '
        Me.ddlPlayersClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlPlayersClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlPlayersClass.Location = New System.Drawing.Point(759, 32)
        Me.ddlPlayersClass.Name = "ddlPlayersClass"
        Me.ddlPlayersClass.Size = New System.Drawing.Size(69, 21)
        Me.ddlPlayersClass.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlPlayersClass, "Show Players with the Selected Class .")
        '
        'DGPlayers
        '
        Me.DGPlayers.AllowUserToAddRows = False
        Me.DGPlayers.AllowUserToResizeRows = False
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGPlayers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DGPlayers.Location = New System.Drawing.Point(0, 80)
        Me.DGPlayers.MultiSelect = False
        Me.DGPlayers.Name = "DGPlayers"
        Me.DGPlayers.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGPlayers.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DGPlayers.Size = New System.Drawing.Size(687, 201)
        Me.DGPlayers.TabIndex = 58
        Me.DGPlayers.Text = "Team List"
        '
        'VideosTab
        '
        Me.VideosTab.BackColor = System.Drawing.Color.LightBlue
        Me.VideosTab.Controls.Add(Me.grpBtnVideos)
        Me.VideosTab.Controls.Add(Me.DGVideos)
        Me.VideosTab.Controls.Add(Me.grpSelVideos)
        Me.VideosTab.ImageIndex = 8
        Me.VideosTab.Location = New System.Drawing.Point(4, 23)
        Me.VideosTab.Name = "VideosTab"
        Me.VideosTab.Size = New System.Drawing.Size(1364, 381)
        Me.VideosTab.TabIndex = 8
        Me.VideosTab.Text = "Videos"
        '
        'grpBtnVideos
        '
        Me.grpBtnVideos.Controls.Add(Me.btnDeleteVideosAll)
        Me.grpBtnVideos.Controls.Add(Me.btnDeleteVideosAllDisplayed)
        Me.grpBtnVideos.Controls.Add(Me.btnDisplayVideos)
        Me.grpBtnVideos.Controls.Add(Me.btnDeleteVideos)
        Me.grpBtnVideos.Controls.Add(Me.btnAddVideos)
        Me.grpBtnVideos.Location = New System.Drawing.Point(98, 298)
        Me.grpBtnVideos.Name = "grpBtnVideos"
        Me.grpBtnVideos.Size = New System.Drawing.Size(513, 48)
        Me.grpBtnVideos.TabIndex = 62
        Me.grpBtnVideos.TabStop = False
        '
        'btnDeleteVideosAll
        '
        Me.btnDeleteVideosAll.Location = New System.Drawing.Point(411, 16)
        Me.btnDeleteVideosAll.Name = "btnDeleteVideosAll"
        Me.btnDeleteVideosAll.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteVideosAll.TabIndex = 60
        Me.btnDeleteVideosAll.Text = "Delete All"
        Me.ToolTip1.SetToolTip(Me.btnDeleteVideosAll, "Delete all Sites")
        '
        'btnDeleteVideosAllDisplayed
        '
        Me.btnDeleteVideosAllDisplayed.Location = New System.Drawing.Point(281, 16)
        Me.btnDeleteVideosAllDisplayed.Name = "btnDeleteVideosAllDisplayed"
        Me.btnDeleteVideosAllDisplayed.Size = New System.Drawing.Size(119, 24)
        Me.btnDeleteVideosAllDisplayed.TabIndex = 59
        Me.btnDeleteVideosAllDisplayed.Text = "Delete All Displayed"
        Me.ToolTip1.SetToolTip(Me.btnDeleteVideosAllDisplayed, "Delete all Sites Displayed")
        '
        'btnDisplayVideos
        '
        Me.btnDisplayVideos.Location = New System.Drawing.Point(23, 16)
        Me.btnDisplayVideos.Name = "btnDisplayVideos"
        Me.btnDisplayVideos.Size = New System.Drawing.Size(75, 24)
        Me.btnDisplayVideos.TabIndex = 56
        Me.btnDisplayVideos.Text = "Display/Edit"
        Me.ToolTip1.SetToolTip(Me.btnDisplayVideos, "Display or Edit the Site")
        '
        'btnDeleteVideos
        '
        Me.btnDeleteVideos.Location = New System.Drawing.Point(195, 16)
        Me.btnDeleteVideos.Name = "btnDeleteVideos"
        Me.btnDeleteVideos.Size = New System.Drawing.Size(75, 24)
        Me.btnDeleteVideos.TabIndex = 55
        Me.btnDeleteVideos.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDeleteVideos, "Delete the currently selected Site.")
        '
        'btnAddVideos
        '
        Me.btnAddVideos.Location = New System.Drawing.Point(109, 16)
        Me.btnAddVideos.Name = "btnAddVideos"
        Me.btnAddVideos.Size = New System.Drawing.Size(75, 24)
        Me.btnAddVideos.TabIndex = 54
        Me.btnAddVideos.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAddVideos, "Add a New Site")
        '
        'DGVideos
        '
        Me.DGVideos.AllowUserToAddRows = False
        Me.DGVideos.AllowUserToResizeRows = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVideos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DGVideos.Location = New System.Drawing.Point(3, 87)
        Me.DGVideos.MultiSelect = False
        Me.DGVideos.Name = "DGVideos"
        Me.DGVideos.ReadOnly = True
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVideos.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.DGVideos.Size = New System.Drawing.Size(687, 201)
        Me.DGVideos.TabIndex = 61
        Me.DGVideos.Text = "Team List"
        '
        'grpSelVideos
        '
        Me.grpSelVideos.BackColor = System.Drawing.Color.LightBlue
        Me.grpSelVideos.Controls.Add(Me.btnShowAllVideos)
        Me.grpSelVideos.Controls.Add(Me.lblVideosGridTitle)
        Me.grpSelVideos.Controls.Add(Me.Label43)
        Me.grpSelVideos.Controls.Add(Me.ddlVidType)
        Me.grpSelVideos.Controls.Add(Me.Label44)
        Me.grpSelVideos.Controls.Add(Me.ddlVidRating)
        Me.grpSelVideos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelVideos.Location = New System.Drawing.Point(3, 3)
        Me.grpSelVideos.Name = "grpSelVideos"
        Me.grpSelVideos.Size = New System.Drawing.Size(1058, 78)
        Me.grpSelVideos.TabIndex = 60
        Me.grpSelVideos.TabStop = False
        Me.grpSelVideos.Text = "Display Sites"
        Me.ToolTip1.SetToolTip(Me.grpSelVideos, "Selectors restrict the available selections to only existing combinations")
        '
        'btnShowAllVideos
        '
        Me.btnShowAllVideos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllVideos.Location = New System.Drawing.Point(8, 32)
        Me.btnShowAllVideos.Name = "btnShowAllVideos"
        Me.btnShowAllVideos.Size = New System.Drawing.Size(75, 23)
        Me.btnShowAllVideos.TabIndex = 25
        Me.btnShowAllVideos.Text = "Show All"
        Me.ToolTip1.SetToolTip(Me.btnShowAllVideos, "Remove constraints, Show All Sites")
        Me.btnShowAllVideos.UseVisualStyleBackColor = True
        '
        'lblVideosGridTitle
        '
        Me.lblVideosGridTitle.AutoSize = True
        Me.lblVideosGridTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblVideosGridTitle.Name = "lblVideosGridTitle"
        Me.lblVideosGridTitle.Size = New System.Drawing.Size(67, 13)
        Me.lblVideosGridTitle.TabIndex = 24
        Me.lblVideosGridTitle.Text = "grid Heading"
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(82, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(134, 16)
        Me.Label43.TabIndex = 10
        Me.Label43.Text = "Video/Url"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlVidType
        '
        Me.ddlVidType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlVidType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlVidType.Location = New System.Drawing.Point(82, 32)
        Me.ddlVidType.Name = "ddlVidType"
        Me.ddlVidType.Size = New System.Drawing.Size(134, 21)
        Me.ddlVidType.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ddlVidType, "Show Sites for the Selected School/Club/Group.")
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(216, 16)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(132, 16)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "Rating"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlVidRating
        '
        Me.ddlVidRating.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlVidRating.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlVidRating.Location = New System.Drawing.Point(216, 32)
        Me.ddlVidRating.Name = "ddlVidRating"
        Me.ddlVidRating.Size = New System.Drawing.Size(132, 21)
        Me.ddlVidRating.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlVidRating, "Show Sites with the Selected GameSite.")
        '
        'ilAllView
        '
        Me.ilAllView.ImageStream = CType(resources.GetObject("ilAllView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilAllView.TransparentColor = System.Drawing.Color.Transparent
        Me.ilAllView.Images.SetKeyName(0, "Ref.png")
        Me.ilAllView.Images.SetKeyName(1, "School.png")
        Me.ilAllView.Images.SetKeyName(2, "Players.png")
        Me.ilAllView.Images.SetKeyName(3, "Game.png")
        Me.ilAllView.Images.SetKeyName(4, "Assignment.png")
        Me.ilAllView.Images.SetKeyName(5, "Field.png")
        Me.ilAllView.Images.SetKeyName(6, "Teams.png")
        Me.ilAllView.Images.SetKeyName(7, "League.png")
        Me.ilAllView.Images.SetKeyName(8, "documentary.png")
        '
        'formAllList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1429, 461)
        Me.Controls.Add(Me.TC)
        Me.HelpButton = True
        Me.HP.SetHelpKeyword(Me, "Overview")
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me, "Overview")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formAllList"
        Me.HP.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.Text = "All List Form"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TC.ResumeLayout(False)
        Me.RefsTab.ResumeLayout(False)
        Me.grpSelRefs.ResumeLayout(False)
        Me.grpSelRefs.PerformLayout()
        CType(Me.DGRefs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBtnRefs.ResumeLayout(False)
        Me.SchClubTab.ResumeLayout(False)
        Me.grpBtnSchClub.ResumeLayout(False)
        Me.grpSelSchClub.ResumeLayout(False)
        Me.grpSelSchClub.PerformLayout()
        CType(Me.DGSchClubs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LeaguesTab.ResumeLayout(False)
        Me.grpbtnLeagues.ResumeLayout(False)
        Me.grpSelLeagues.ResumeLayout(False)
        Me.grpSelLeagues.PerformLayout()
        CType(Me.DGLeagues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TeamsTab.ResumeLayout(False)
        Me.grpBtnTeams.ResumeLayout(False)
        Me.grpSelTeams.ResumeLayout(False)
        Me.grpSelTeams.PerformLayout()
        CType(Me.DGTeams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SitesTab.ResumeLayout(False)
        Me.grpBtnSites.ResumeLayout(False)
        Me.grpSelSites.ResumeLayout(False)
        Me.grpSelSites.PerformLayout()
        CType(Me.DGSites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GamesTab.ResumeLayout(False)
        Me.grpBtnGames.ResumeLayout(False)
        Me.grpSelGames.ResumeLayout(False)
        Me.grpSelGames.PerformLayout()
        CType(Me.DGGames, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AsssTab.ResumeLayout(False)
        Me.grpBtnAsss.ResumeLayout(False)
        CType(Me.DGAsss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSelAsss.ResumeLayout(False)
        Me.grpSelAsss.PerformLayout()
        Me.PlayersTab.ResumeLayout(False)
        Me.grpBtnPlayers.ResumeLayout(False)
        Me.grpSelPlayers.ResumeLayout(False)
        Me.grpSelPlayers.PerformLayout()
        CType(Me.DGPlayers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VideosTab.ResumeLayout(False)
        Me.grpBtnVideos.ResumeLayout(False)
        CType(Me.DGVideos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSelVideos.ResumeLayout(False)
        Me.grpSelVideos.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
