Imports System.ComponentModel

Partial Class formQuickAdd
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnRefsClose As System.Windows.Forms.Button
    Friend WithEvents grpBtnSchClub As System.Windows.Forms.GroupBox
    Friend WithEvents btnOrgsClose As System.Windows.Forms.Button
    Friend WithEvents btnOrgsClear As System.Windows.Forms.Button
    Friend WithEvents btnOrgsAdd As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents grpBtnTeams As System.Windows.Forms.GroupBox
    Friend WithEvents btnTeamsClose As System.Windows.Forms.Button
    Friend WithEvents btnTeamClear As System.Windows.Forms.Button
    Friend WithEvents btnTeamSave As System.Windows.Forms.Button
    Friend WithEvents gbAddTeams As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNN10 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNN9 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNN8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNN7 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNN6 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtNN5 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtNN4 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtNN3 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNN2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtNN1 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbTeamType10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cmbSchClub As System.Windows.Forms.ComboBox
    Friend WithEvents gbAddSites As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName10 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName9 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName8 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName7 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName6 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName5 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName4 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName3 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName2 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents grpBtnSites As System.Windows.Forms.GroupBox

    Friend WithEvents btnSitesClose As System.Windows.Forms.Button
    Friend WithEvents btnSitesClear As System.Windows.Forms.Button
    Friend WithEvents btnSitesAdd As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cmbSitesSchClub As System.Windows.Forms.ComboBox
    Friend WithEvents grpBtnGames As System.Windows.Forms.GroupBox
    Friend WithEvents btnGamesClose As System.Windows.Forms.Button
    Friend WithEvents btnGamesClear As System.Windows.Forms.Button
    Friend WithEvents btnGamesAdd As System.Windows.Forms.Button
    Friend WithEvents gbAddGames As System.Windows.Forms.GroupBox
    Friend WithEvents cmbHomeTeam10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cmbVisitor10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitor9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitor8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitor7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitor6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitor5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitor4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitor3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitor2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitor1 As System.Windows.Forms.ComboBox
    Friend WithEvents dtpGameDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime10 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameDate10 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime9 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameDate9 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime8 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameDate8 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameDate7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameDate6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameDate5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameDate4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameDate3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime2 As System.Windows.Forms.DateTimePicker

    Public NSlots As Integer = 10
    Public Refs(NSlots) As clsRef
    Public Orgs(NSlots) As clsSchClub
    Public Leagues(NSlots) As clsLeague
    Public Teams(NSlots) As clsTeam
    Public Sites(NSlots) As clsSite
    Public Games(NSlots) As clsGame

    Friend WithEvents dtpGameDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGameTime1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents cmbGamesLeague As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cmbGamesSchClub As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents cmbGameSite10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGameSite9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGameSite8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGameSite7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGameSite6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGameSite5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGameSite4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGameSite3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGameSite2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGameSite1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents LeaguesTab As System.Windows.Forms.TabPage
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents grpBtnLeagues As System.Windows.Forms.GroupBox
    Friend WithEvents btnLeaguesClose As System.Windows.Forms.Button
    Friend WithEvents btnLeaguesClear As System.Windows.Forms.Button
    Friend WithEvents btnLeaguesAdd As System.Windows.Forms.Button
    Friend WithEvents gbAddLeagues As System.Windows.Forms.GroupBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents cmbLeague10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeague9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeague8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeague7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeague6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeague5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeague4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeague3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeague2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLeague1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RefsTab As System.Windows.Forms.TabPage
    Friend WithEvents GrpBtnRefs As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefsSave As System.Windows.Forms.Button
    Friend WithEvents SchClubTab As System.Windows.Forms.TabPage
    Friend WithEvents TeamsTab As System.Windows.Forms.TabPage
    Friend WithEvents GamesTab As System.Windows.Forms.TabPage
    Friend WithEvents TC As System.Windows.Forms.TabControl
    Friend WithEvents HP As System.Windows.Forms.HelpProvider

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container
        TC = New TabControl
        RefsTab = New TabPage
        Button1 = New Button
        gbAddRefs = New GroupBox
        lblNumber10 = New Label
        txtEmail10 = New TextBox
        txtLastName10 = New TextBox
        txtFirstName10 = New TextBox
        lblNumber9 = New Label
        txtEmail9 = New TextBox
        txtLastName9 = New TextBox
        txtFirstName9 = New TextBox
        lblNumber8 = New Label
        txtEmail8 = New TextBox
        txtLastName8 = New TextBox
        txtFirstName8 = New TextBox
        lblNumber7 = New Label
        txtEmail7 = New TextBox
        txtLastName7 = New TextBox
        txtFirstName7 = New TextBox
        lblNumber6 = New Label
        txtEmail6 = New TextBox
        txtLastName6 = New TextBox
        txtFirstName6 = New TextBox
        lblNumber5 = New Label
        txtEmail5 = New TextBox
        txtLastName5 = New TextBox
        txtFirstName5 = New TextBox
        lblNumber4 = New Label
        txtEmail4 = New TextBox
        txtLastName4 = New TextBox
        txtFirstName4 = New TextBox
        lblNumber3 = New Label
        txtEmail3 = New TextBox
        txtLastName3 = New TextBox
        txtFirstName3 = New TextBox
        lblNumber2 = New Label
        txtEmail2 = New TextBox
        txtLastName2 = New TextBox
        txtFirstName2 = New TextBox
        lblNumber1 = New Label
        txtEmail1 = New TextBox
        txtLastName1 = New TextBox
        txtFirstName1 = New TextBox
        Label4 = New Label
        Label3 = New Label
        Label2 = New Label
        Label1 = New Label
        GrpBtnRefs = New GroupBox
        btnRefsClose = New Button
        btnRefsClear = New Button
        btnRefsSave = New Button
        SchClubTab = New TabPage
        Button2 = New Button
        grpBtnSchClub = New GroupBox
        btnOrgsClose = New Button
        btnOrgsClear = New Button
        btnOrgsAdd = New Button
        gbAddOrgs = New GroupBox
        Label9 = New Label
        txtOrgName10 = New TextBox
        Label10 = New Label
        txtOrgName9 = New TextBox
        Label11 = New Label
        txtOrgName8 = New TextBox
        Label12 = New Label
        txtOrgName7 = New TextBox
        Label13 = New Label
        txtOrgName6 = New TextBox
        Label14 = New Label
        txtOrgName5 = New TextBox
        Label15 = New Label
        txtOrgName4 = New TextBox
        Label16 = New Label
        txtOrgName3 = New TextBox
        Label17 = New Label
        txtOrgName2 = New TextBox
        Label18 = New Label
        txtOrgName1 = New TextBox
        Label21 = New Label
        Label22 = New Label
        LeaguesTab = New TabPage
        Button3 = New Button
        grpBtnLeagues = New GroupBox
        btnLeaguesClose = New Button
        btnLeaguesClear = New Button
        btnLeaguesAdd = New Button
        gbAddLeagues = New GroupBox
        Label62 = New Label
        Label63 = New Label
        Label64 = New Label
        Label65 = New Label
        Label66 = New Label
        Label67 = New Label
        Label68 = New Label
        Label69 = New Label
        Label70 = New Label
        Label71 = New Label
        Label72 = New Label
        Label73 = New Label
        TeamsTab = New TabPage
        grpBtnTeams = New GroupBox
        btnTeamsClose = New Button
        btnTeamClear = New Button
        btnTeamSave = New Button
        gbAddTeams = New GroupBox
        cmbTeamType10 = New ComboBox
        cmbTeamType9 = New ComboBox
        cmbTeamType8 = New ComboBox
        cmbTeamType7 = New ComboBox
        cmbTeamType6 = New ComboBox
        cmbTeamType5 = New ComboBox
        cmbTeamType4 = New ComboBox
        cmbTeamType3 = New ComboBox
        cmbTeamType2 = New ComboBox
        cmbTeamType1 = New ComboBox
        Label29 = New Label
        Label30 = New Label
        cmbSchClub = New ComboBox
        Label5 = New Label
        txtNN10 = New TextBox
        Label6 = New Label
        txtNN9 = New TextBox
        Label7 = New Label
        txtNN8 = New TextBox
        Label8 = New Label
        txtNN7 = New TextBox
        Label19 = New Label
        txtNN6 = New TextBox
        Label20 = New Label
        txtNN5 = New TextBox
        Label23 = New Label
        txtNN4 = New TextBox
        Label24 = New Label
        txtNN3 = New TextBox
        Label25 = New Label
        txtNN2 = New TextBox
        Label26 = New Label
        txtNN1 = New TextBox
        Label27 = New Label
        Label28 = New Label
        SitesTab = New TabPage
        grpBtnSites = New GroupBox
        btnSitesClose = New Button
        btnSitesClear = New Button
        btnSitesAdd = New Button
        gbAddSites = New GroupBox
        Label43 = New Label
        cmbSitesSchClub = New ComboBox
        Label31 = New Label
        txtSiteName10 = New TextBox
        Label32 = New Label
        txtSiteName9 = New TextBox
        Label33 = New Label
        txtSiteName8 = New TextBox
        Label34 = New Label
        txtSiteName7 = New TextBox
        Label35 = New Label
        txtSiteName6 = New TextBox
        Label36 = New Label
        txtSiteName5 = New TextBox
        Label37 = New Label
        txtSiteName4 = New TextBox
        Label38 = New Label
        txtSiteName3 = New TextBox
        Label39 = New Label
        txtSiteName2 = New TextBox
        Label40 = New Label
        txtSiteName1 = New TextBox
        Label41 = New Label
        Label42 = New Label
        GamesTab = New TabPage
        gbAddGames = New GroupBox
        Label61 = New Label
        cmbGameSite10 = New ComboBox
        cmbGameSite9 = New ComboBox
        cmbGameSite8 = New ComboBox
        cmbGameSite7 = New ComboBox
        cmbGameSite6 = New ComboBox
        cmbGameSite5 = New ComboBox
        cmbGameSite4 = New ComboBox
        cmbGameSite3 = New ComboBox
        cmbGameSite2 = New ComboBox
        cmbGameSite1 = New ComboBox
        Label60 = New Label
        Label59 = New Label
        GroupBox1 = New GroupBox
        Label58 = New Label
        cmbGamesLeague = New ComboBox
        Label56 = New Label
        cmbGamesSchClub = New ComboBox
        dtpGameTime10 = New DateTimePicker
        dtpGameDate10 = New DateTimePicker
        dtpGameTime9 = New DateTimePicker
        dtpGameDate9 = New DateTimePicker
        dtpGameTime8 = New DateTimePicker
        dtpGameDate8 = New DateTimePicker
        dtpGameTime7 = New DateTimePicker
        dtpGameDate7 = New DateTimePicker
        dtpGameTime6 = New DateTimePicker
        dtpGameDate6 = New DateTimePicker
        dtpGameTime5 = New DateTimePicker
        dtpGameDate5 = New DateTimePicker
        dtpGameTime4 = New DateTimePicker
        dtpGameDate4 = New DateTimePicker
        dtpGameTime3 = New DateTimePicker
        dtpGameDate3 = New DateTimePicker
        dtpGameTime2 = New DateTimePicker
        dtpGameDate2 = New DateTimePicker
        dtpGameTime1 = New DateTimePicker
        dtpGameDate1 = New DateTimePicker
        Label45 = New Label
        cmbVisitor10 = New ComboBox
        cmbVisitor9 = New ComboBox
        cmbVisitor8 = New ComboBox
        cmbVisitor7 = New ComboBox
        cmbVisitor6 = New ComboBox
        cmbVisitor5 = New ComboBox
        cmbVisitor4 = New ComboBox
        cmbVisitor3 = New ComboBox
        cmbVisitor2 = New ComboBox
        cmbVisitor1 = New ComboBox
        cmbHomeTeam10 = New ComboBox
        cmbHomeTeam9 = New ComboBox
        cmbHomeTeam8 = New ComboBox
        cmbHomeTeam7 = New ComboBox
        cmbHomeTeam6 = New ComboBox
        cmbHomeTeam5 = New ComboBox
        cmbHomeTeam4 = New ComboBox
        cmbHomeTeam3 = New ComboBox
        cmbHomeTeam2 = New ComboBox
        cmbHomeTeam1 = New ComboBox
        Label44 = New Label
        Label46 = New Label
        Label47 = New Label
        Label48 = New Label
        Label49 = New Label
        Label50 = New Label
        Label51 = New Label
        Label52 = New Label
        Label53 = New Label
        Label54 = New Label
        Label55 = New Label
        Label57 = New Label
        grpBtnGames = New GroupBox
        btnGamesClose = New Button
        btnGamesClear = New Button
        btnGamesAdd = New Button
        AsssTab = New TabPage
        PlayersTab = New TabPage
        ilAllView = New ImageList(components)
        ToolTip1 = New ToolTip(components)
        HP = New HelpProvider
        SF1 = New SaveFileDialog
        cmbLeague10 = New ComboBox
        cmbLeague9 = New ComboBox
        cmbLeague8 = New ComboBox
        cmbLeague7 = New ComboBox
        cmbLeague6 = New ComboBox
        cmbLeague5 = New ComboBox
        cmbLeague4 = New ComboBox
        cmbLeague3 = New ComboBox
        cmbLeague2 = New ComboBox
        cmbLeague1 = New ComboBox
        TC.SuspendLayout()
        RefsTab.SuspendLayout()
        gbAddRefs.SuspendLayout()
        GrpBtnRefs.SuspendLayout()
        SchClubTab.SuspendLayout()
        grpBtnSchClub.SuspendLayout()
        gbAddOrgs.SuspendLayout()
        LeaguesTab.SuspendLayout()
        grpBtnLeagues.SuspendLayout()
        gbAddLeagues.SuspendLayout()
        TeamsTab.SuspendLayout()
        grpBtnTeams.SuspendLayout()
        gbAddTeams.SuspendLayout()
        SitesTab.SuspendLayout()
        grpBtnSites.SuspendLayout()
        gbAddSites.SuspendLayout()
        GamesTab.SuspendLayout()
        gbAddGames.SuspendLayout()
        GroupBox1.SuspendLayout()
        grpBtnGames.SuspendLayout()
        SuspendLayout()
        '
        'TC
        '
        TC.Controls.Add(RefsTab)
        TC.Controls.Add(SchClubTab)
        TC.Controls.Add(LeaguesTab)
        TC.Controls.Add(TeamsTab)
        TC.Controls.Add(SitesTab)
        TC.Controls.Add(GamesTab)
        TC.Controls.Add(AsssTab)
        TC.Controls.Add(PlayersTab)
        HP.SetHelpKeyword(TC, "Overview")
        HP.SetHelpNavigator(TC, HelpNavigator.TableOfContents)
        HP.SetHelpString(TC, "Overview")
        TC.ImageList = ilAllView
        TC.Location = New System.Drawing.Point(-3, 12)
        TC.Name = "TC"
        TC.SelectedIndex = 0
        HP.SetShowHelp(TC, True)
        TC.ShowToolTips = True
        TC.Size = New System.Drawing.Size(900, 554)
        TC.TabIndex = 0
        '
        'RefsTab
        '
        RefsTab.AutoScroll = True
        RefsTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        RefsTab.Controls.Add(Button1)
        RefsTab.Controls.Add(gbAddRefs)
        RefsTab.Controls.Add(GrpBtnRefs)
        RefsTab.ImageIndex = 0
        RefsTab.Location = New System.Drawing.Point(4, 23)
        RefsTab.Name = "RefsTab"
        RefsTab.Size = New System.Drawing.Size(892, 527)
        RefsTab.TabIndex = 0
        RefsTab.Text = "Refs"
        RefsTab.ToolTipText = "List Refs"
        RefsTab.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Button1.Location = New System.Drawing.Point(643, 468)
        Button1.Name = "Button1"
        Button1.Size = New System.Drawing.Size(75, 24)
        Button1.TabIndex = 60
        Button1.Text = "QNumber"
        ToolTip1.SetToolTip(Button1, "Delete all Refs.")
        Button1.Visible = False
        '
        'gbAddRefs
        '
        gbAddRefs.Controls.Add(lblNumber10)
        gbAddRefs.Controls.Add(txtEmail10)
        gbAddRefs.Controls.Add(txtLastName10)
        gbAddRefs.Controls.Add(txtFirstName10)
        gbAddRefs.Controls.Add(lblNumber9)
        gbAddRefs.Controls.Add(txtEmail9)
        gbAddRefs.Controls.Add(txtLastName9)
        gbAddRefs.Controls.Add(txtFirstName9)
        gbAddRefs.Controls.Add(lblNumber8)
        gbAddRefs.Controls.Add(txtEmail8)
        gbAddRefs.Controls.Add(txtLastName8)
        gbAddRefs.Controls.Add(txtFirstName8)
        gbAddRefs.Controls.Add(lblNumber7)
        gbAddRefs.Controls.Add(txtEmail7)
        gbAddRefs.Controls.Add(txtLastName7)
        gbAddRefs.Controls.Add(txtFirstName7)
        gbAddRefs.Controls.Add(lblNumber6)
        gbAddRefs.Controls.Add(txtEmail6)
        gbAddRefs.Controls.Add(txtLastName6)
        gbAddRefs.Controls.Add(txtFirstName6)
        gbAddRefs.Controls.Add(lblNumber5)
        gbAddRefs.Controls.Add(txtEmail5)
        gbAddRefs.Controls.Add(txtLastName5)
        gbAddRefs.Controls.Add(txtFirstName5)
        gbAddRefs.Controls.Add(lblNumber4)
        gbAddRefs.Controls.Add(txtEmail4)
        gbAddRefs.Controls.Add(txtLastName4)
        gbAddRefs.Controls.Add(txtFirstName4)
        gbAddRefs.Controls.Add(lblNumber3)
        gbAddRefs.Controls.Add(txtEmail3)
        gbAddRefs.Controls.Add(txtLastName3)
        gbAddRefs.Controls.Add(txtFirstName3)
        gbAddRefs.Controls.Add(lblNumber2)
        gbAddRefs.Controls.Add(txtEmail2)
        gbAddRefs.Controls.Add(txtLastName2)
        gbAddRefs.Controls.Add(txtFirstName2)
        gbAddRefs.Controls.Add(lblNumber1)
        gbAddRefs.Controls.Add(txtEmail1)
        gbAddRefs.Controls.Add(txtLastName1)
        gbAddRefs.Controls.Add(txtFirstName1)
        gbAddRefs.Controls.Add(Label4)
        gbAddRefs.Controls.Add(Label3)
        gbAddRefs.Controls.Add(Label2)
        gbAddRefs.Controls.Add(Label1)
        gbAddRefs.Location = New System.Drawing.Point(105, 47)
        gbAddRefs.Name = "gbAddRefs"
        gbAddRefs.Size = New System.Drawing.Size(613, 363)
        gbAddRefs.TabIndex = 58
        gbAddRefs.TabStop = False
        gbAddRefs.Text = "Add Refs"
        '
        'lblNumber10
        '
        lblNumber10.AutoSize = True
        lblNumber10.Location = New System.Drawing.Point(49, 300)
        lblNumber10.Name = "lblNumber10"
        lblNumber10.Size = New System.Drawing.Size(22, 13)
        lblNumber10.TabIndex = 43
        lblNumber10.Text = "10."
        '
        'txtEmail10
        '
        txtEmail10.Location = New System.Drawing.Point(347, 297)
        txtEmail10.Name = "txtEmail10"
        txtEmail10.Size = New System.Drawing.Size(216, 20)
        txtEmail10.TabIndex = 42
        '
        'txtLastName10
        '
        txtLastName10.Location = New System.Drawing.Point(231, 297)
        txtLastName10.Name = "txtLastName10"
        txtLastName10.Size = New System.Drawing.Size(100, 20)
        txtLastName10.TabIndex = 41
        '
        'txtFirstName10
        '
        txtFirstName10.Location = New System.Drawing.Point(115, 297)
        txtFirstName10.Name = "txtFirstName10"
        txtFirstName10.Size = New System.Drawing.Size(100, 20)
        txtFirstName10.TabIndex = 40
        '
        'lblNumber9
        '
        lblNumber9.AutoSize = True
        lblNumber9.Location = New System.Drawing.Point(49, 274)
        lblNumber9.Name = "lblNumber9"
        lblNumber9.Size = New System.Drawing.Size(16, 13)
        lblNumber9.TabIndex = 39
        lblNumber9.Text = "9."
        '
        'txtEmail9
        '
        txtEmail9.Location = New System.Drawing.Point(347, 271)
        txtEmail9.Name = "txtEmail9"
        txtEmail9.Size = New System.Drawing.Size(216, 20)
        txtEmail9.TabIndex = 38
        '
        'txtLastName9
        '
        txtLastName9.Location = New System.Drawing.Point(231, 271)
        txtLastName9.Name = "txtLastName9"
        txtLastName9.Size = New System.Drawing.Size(100, 20)
        txtLastName9.TabIndex = 37
        '
        'txtFirstName9
        '
        txtFirstName9.Location = New System.Drawing.Point(115, 271)
        txtFirstName9.Name = "txtFirstName9"
        txtFirstName9.Size = New System.Drawing.Size(100, 20)
        txtFirstName9.TabIndex = 36
        '
        'lblNumber8
        '
        lblNumber8.AutoSize = True
        lblNumber8.Location = New System.Drawing.Point(49, 248)
        lblNumber8.Name = "lblNumber8"
        lblNumber8.Size = New System.Drawing.Size(16, 13)
        lblNumber8.TabIndex = 35
        lblNumber8.Text = "8."
        '
        'txtEmail8
        '
        txtEmail8.Location = New System.Drawing.Point(347, 245)
        txtEmail8.Name = "txtEmail8"
        txtEmail8.Size = New System.Drawing.Size(216, 20)
        txtEmail8.TabIndex = 34
        '
        'txtLastName8
        '
        txtLastName8.Location = New System.Drawing.Point(231, 245)
        txtLastName8.Name = "txtLastName8"
        txtLastName8.Size = New System.Drawing.Size(100, 20)
        txtLastName8.TabIndex = 33
        '
        'txtFirstName8
        '
        txtFirstName8.Location = New System.Drawing.Point(115, 245)
        txtFirstName8.Name = "txtFirstName8"
        txtFirstName8.Size = New System.Drawing.Size(100, 20)
        txtFirstName8.TabIndex = 32
        '
        'lblNumber7
        '
        lblNumber7.AutoSize = True
        lblNumber7.Location = New System.Drawing.Point(49, 222)
        lblNumber7.Name = "lblNumber7"
        lblNumber7.Size = New System.Drawing.Size(16, 13)
        lblNumber7.TabIndex = 31
        lblNumber7.Text = "7."
        '
        'txtEmail7
        '
        txtEmail7.Location = New System.Drawing.Point(347, 219)
        txtEmail7.Name = "txtEmail7"
        txtEmail7.Size = New System.Drawing.Size(216, 20)
        txtEmail7.TabIndex = 30
        '
        'txtLastName7
        '
        txtLastName7.Location = New System.Drawing.Point(231, 219)
        txtLastName7.Name = "txtLastName7"
        txtLastName7.Size = New System.Drawing.Size(100, 20)
        txtLastName7.TabIndex = 29
        '
        'txtFirstName7
        '
        txtFirstName7.Location = New System.Drawing.Point(115, 219)
        txtFirstName7.Name = "txtFirstName7"
        txtFirstName7.Size = New System.Drawing.Size(100, 20)
        txtFirstName7.TabIndex = 28
        '
        'lblNumber6
        '
        lblNumber6.AutoSize = True
        lblNumber6.Location = New System.Drawing.Point(49, 196)
        lblNumber6.Name = "lblNumber6"
        lblNumber6.Size = New System.Drawing.Size(16, 13)
        lblNumber6.TabIndex = 27
        lblNumber6.Text = "6."
        '
        'txtEmail6
        '
        txtEmail6.Location = New System.Drawing.Point(347, 193)
        txtEmail6.Name = "txtEmail6"
        txtEmail6.Size = New System.Drawing.Size(216, 20)
        txtEmail6.TabIndex = 26
        '
        'txtLastName6
        '
        txtLastName6.Location = New System.Drawing.Point(231, 193)
        txtLastName6.Name = "txtLastName6"
        txtLastName6.Size = New System.Drawing.Size(100, 20)
        txtLastName6.TabIndex = 25
        '
        'txtFirstName6
        '
        txtFirstName6.Location = New System.Drawing.Point(115, 193)
        txtFirstName6.Name = "txtFirstName6"
        txtFirstName6.Size = New System.Drawing.Size(100, 20)
        txtFirstName6.TabIndex = 24
        '
        'lblNumber5
        '
        lblNumber5.AutoSize = True
        lblNumber5.Location = New System.Drawing.Point(49, 170)
        lblNumber5.Name = "lblNumber5"
        lblNumber5.Size = New System.Drawing.Size(16, 13)
        lblNumber5.TabIndex = 23
        lblNumber5.Text = "5."
        '
        'txtEmail5
        '
        txtEmail5.Location = New System.Drawing.Point(347, 167)
        txtEmail5.Name = "txtEmail5"
        txtEmail5.Size = New System.Drawing.Size(216, 20)
        txtEmail5.TabIndex = 22
        '
        'txtLastName5
        '
        txtLastName5.Location = New System.Drawing.Point(231, 167)
        txtLastName5.Name = "txtLastName5"
        txtLastName5.Size = New System.Drawing.Size(100, 20)
        txtLastName5.TabIndex = 21
        '
        'txtFirstName5
        '
        txtFirstName5.Location = New System.Drawing.Point(115, 167)
        txtFirstName5.Name = "txtFirstName5"
        txtFirstName5.Size = New System.Drawing.Size(100, 20)
        txtFirstName5.TabIndex = 20
        '
        'lblNumber4
        '
        lblNumber4.AutoSize = True
        lblNumber4.Location = New System.Drawing.Point(49, 144)
        lblNumber4.Name = "lblNumber4"
        lblNumber4.Size = New System.Drawing.Size(16, 13)
        lblNumber4.TabIndex = 19
        lblNumber4.Text = "4."
        '
        'txtEmail4
        '
        txtEmail4.Location = New System.Drawing.Point(347, 141)
        txtEmail4.Name = "txtEmail4"
        txtEmail4.Size = New System.Drawing.Size(216, 20)
        txtEmail4.TabIndex = 18
        '
        'txtLastName4
        '
        txtLastName4.Location = New System.Drawing.Point(231, 141)
        txtLastName4.Name = "txtLastName4"
        txtLastName4.Size = New System.Drawing.Size(100, 20)
        txtLastName4.TabIndex = 17
        '
        'txtFirstName4
        '
        txtFirstName4.Location = New System.Drawing.Point(115, 141)
        txtFirstName4.Name = "txtFirstName4"
        txtFirstName4.Size = New System.Drawing.Size(100, 20)
        txtFirstName4.TabIndex = 16
        '
        'lblNumber3
        '
        lblNumber3.AutoSize = True
        lblNumber3.Location = New System.Drawing.Point(49, 118)
        lblNumber3.Name = "lblNumber3"
        lblNumber3.Size = New System.Drawing.Size(16, 13)
        lblNumber3.TabIndex = 15
        lblNumber3.Text = "3."
        '
        'txtEmail3
        '
        txtEmail3.Location = New System.Drawing.Point(347, 115)
        txtEmail3.Name = "txtEmail3"
        txtEmail3.Size = New System.Drawing.Size(216, 20)
        txtEmail3.TabIndex = 14
        '
        'txtLastName3
        '
        txtLastName3.Location = New System.Drawing.Point(231, 115)
        txtLastName3.Name = "txtLastName3"
        txtLastName3.Size = New System.Drawing.Size(100, 20)
        txtLastName3.TabIndex = 13
        '
        'txtFirstName3
        '
        txtFirstName3.Location = New System.Drawing.Point(115, 115)
        txtFirstName3.Name = "txtFirstName3"
        txtFirstName3.Size = New System.Drawing.Size(100, 20)
        txtFirstName3.TabIndex = 12
        '
        'lblNumber2
        '
        lblNumber2.AutoSize = True
        lblNumber2.Location = New System.Drawing.Point(49, 92)
        lblNumber2.Name = "lblNumber2"
        lblNumber2.Size = New System.Drawing.Size(16, 13)
        lblNumber2.TabIndex = 11
        lblNumber2.Text = "2."
        '
        'txtEmail2
        '
        txtEmail2.Location = New System.Drawing.Point(347, 89)
        txtEmail2.Name = "txtEmail2"
        txtEmail2.Size = New System.Drawing.Size(216, 20)
        txtEmail2.TabIndex = 10
        '
        'txtLastName2
        '
        txtLastName2.Location = New System.Drawing.Point(231, 89)
        txtLastName2.Name = "txtLastName2"
        txtLastName2.Size = New System.Drawing.Size(100, 20)
        txtLastName2.TabIndex = 9
        '
        'txtFirstName2
        '
        txtFirstName2.Location = New System.Drawing.Point(115, 89)
        txtFirstName2.Name = "txtFirstName2"
        txtFirstName2.Size = New System.Drawing.Size(100, 20)
        txtFirstName2.TabIndex = 8
        '
        'lblNumber1
        '
        lblNumber1.AutoSize = True
        lblNumber1.Location = New System.Drawing.Point(49, 66)
        lblNumber1.Name = "lblNumber1"
        lblNumber1.Size = New System.Drawing.Size(16, 13)
        lblNumber1.TabIndex = 7
        lblNumber1.Text = "1."
        '
        'txtEmail1
        '
        txtEmail1.Location = New System.Drawing.Point(347, 63)
        txtEmail1.Name = "txtEmail1"
        txtEmail1.Size = New System.Drawing.Size(216, 20)
        txtEmail1.TabIndex = 6
        '
        'txtLastName1
        '
        txtLastName1.Location = New System.Drawing.Point(231, 63)
        txtLastName1.Name = "txtLastName1"
        txtLastName1.Size = New System.Drawing.Size(100, 20)
        txtLastName1.TabIndex = 5
        '
        'txtFirstName1
        '
        txtFirstName1.Location = New System.Drawing.Point(115, 63)
        txtFirstName1.Name = "txtFirstName1"
        txtFirstName1.Size = New System.Drawing.Size(100, 20)
        txtFirstName1.TabIndex = 4
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(344, 46)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(32, 13)
        Label4.TabIndex = 3
        Label4.Text = "Email"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(228, 46)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(55, 13)
        Label3.TabIndex = 2
        Label3.Text = "LastName"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Location = New System.Drawing.Point(112, 46)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(54, 13)
        Label2.TabIndex = 1
        Label2.Text = "FirstName"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(49, 46)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(44, 13)
        Label1.TabIndex = 0
        Label1.Text = "Number"
        '
        'GrpBtnRefs
        '
        GrpBtnRefs.Controls.Add(btnRefsClose)
        GrpBtnRefs.Controls.Add(btnRefsClear)
        GrpBtnRefs.Controls.Add(btnRefsSave)
        GrpBtnRefs.Location = New System.Drawing.Point(236, 444)
        GrpBtnRefs.Name = "GrpBtnRefs"
        GrpBtnRefs.Size = New System.Drawing.Size(364, 48)
        GrpBtnRefs.TabIndex = 57
        GrpBtnRefs.TabStop = False
        '
        'btnRefsClose
        '
        btnRefsClose.Location = New System.Drawing.Point(253, 16)
        btnRefsClose.Name = "btnRefsClose"
        btnRefsClose.Size = New System.Drawing.Size(75, 24)
        btnRefsClose.TabIndex = 60
        btnRefsClose.Text = "Close"
        '
        'btnRefsClear
        '
        btnRefsClear.Location = New System.Drawing.Point(137, 16)
        btnRefsClear.Name = "btnRefsClear"
        btnRefsClear.Size = New System.Drawing.Size(75, 24)
        btnRefsClear.TabIndex = 59
        btnRefsClear.Text = "Clear"
        ToolTip1.SetToolTip(btnRefsClear, "Clear entries")
        '
        'btnRefsSave
        '
        btnRefsSave.Location = New System.Drawing.Point(23, 16)
        btnRefsSave.Name = "btnRefsSave"
        btnRefsSave.Size = New System.Drawing.Size(75, 24)
        btnRefsSave.TabIndex = 56
        btnRefsSave.Text = "Add"
        ToolTip1.SetToolTip(btnRefsSave, "Add the Refs")
        btnRefsSave.UseMnemonic = False
        '
        'SchClubTab
        '
        SchClubTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        SchClubTab.Controls.Add(Button2)
        SchClubTab.Controls.Add(grpBtnSchClub)
        SchClubTab.Controls.Add(gbAddOrgs)
        SchClubTab.ImageIndex = 1
        SchClubTab.Location = New System.Drawing.Point(4, 23)
        SchClubTab.Name = "SchClubTab"
        SchClubTab.Size = New System.Drawing.Size(892, 527)
        SchClubTab.TabIndex = 1
        SchClubTab.Text = "School/Club/Groups"
        SchClubTab.ToolTipText = "List School/Club/Groups"
        SchClubTab.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Button2.Location = New System.Drawing.Point(633, 450)
        Button2.Name = "Button2"
        Button2.Size = New System.Drawing.Size(75, 24)
        Button2.TabIndex = 61
        Button2.Text = "QNumber"
        ToolTip1.SetToolTip(Button2, "Delete all Refs.")
        Button2.Visible = False
        '
        'grpBtnSchClub
        '
        grpBtnSchClub.Controls.Add(btnOrgsClose)
        grpBtnSchClub.Controls.Add(btnOrgsClear)
        grpBtnSchClub.Controls.Add(btnOrgsAdd)
        grpBtnSchClub.Location = New System.Drawing.Point(231, 450)
        grpBtnSchClub.Name = "grpBtnSchClub"
        grpBtnSchClub.Size = New System.Drawing.Size(364, 48)
        grpBtnSchClub.TabIndex = 60
        grpBtnSchClub.TabStop = False
        '
        'btnOrgsClose
        '
        btnOrgsClose.Location = New System.Drawing.Point(253, 16)
        btnOrgsClose.Name = "btnOrgsClose"
        btnOrgsClose.Size = New System.Drawing.Size(75, 24)
        btnOrgsClose.TabIndex = 60
        btnOrgsClose.Text = "Close"
        '
        'btnOrgsClear
        '
        btnOrgsClear.Location = New System.Drawing.Point(137, 16)
        btnOrgsClear.Name = "btnOrgsClear"
        btnOrgsClear.Size = New System.Drawing.Size(75, 24)
        btnOrgsClear.TabIndex = 59
        btnOrgsClear.Text = "Clear"
        ToolTip1.SetToolTip(btnOrgsClear, "Clear entries")
        '
        'btnOrgsAdd
        '
        btnOrgsAdd.Location = New System.Drawing.Point(23, 16)
        btnOrgsAdd.Name = "btnOrgsAdd"
        btnOrgsAdd.Size = New System.Drawing.Size(75, 24)
        btnOrgsAdd.TabIndex = 56
        btnOrgsAdd.Text = "Add"
        ToolTip1.SetToolTip(btnOrgsAdd, "Add the Organizations")
        btnOrgsAdd.UseMnemonic = False
        '
        'gbAddOrgs
        '
        gbAddOrgs.Controls.Add(Label9)
        gbAddOrgs.Controls.Add(txtOrgName10)
        gbAddOrgs.Controls.Add(Label10)
        gbAddOrgs.Controls.Add(txtOrgName9)
        gbAddOrgs.Controls.Add(Label11)
        gbAddOrgs.Controls.Add(txtOrgName8)
        gbAddOrgs.Controls.Add(Label12)
        gbAddOrgs.Controls.Add(txtOrgName7)
        gbAddOrgs.Controls.Add(Label13)
        gbAddOrgs.Controls.Add(txtOrgName6)
        gbAddOrgs.Controls.Add(Label14)
        gbAddOrgs.Controls.Add(txtOrgName5)
        gbAddOrgs.Controls.Add(Label15)
        gbAddOrgs.Controls.Add(txtOrgName4)
        gbAddOrgs.Controls.Add(Label16)
        gbAddOrgs.Controls.Add(txtOrgName3)
        gbAddOrgs.Controls.Add(Label17)
        gbAddOrgs.Controls.Add(txtOrgName2)
        gbAddOrgs.Controls.Add(Label18)
        gbAddOrgs.Controls.Add(txtOrgName1)
        gbAddOrgs.Controls.Add(Label21)
        gbAddOrgs.Controls.Add(Label22)
        gbAddOrgs.Location = New System.Drawing.Point(123, 69)
        gbAddOrgs.Name = "gbAddOrgs"
        gbAddOrgs.Size = New System.Drawing.Size(613, 363)
        gbAddOrgs.TabIndex = 59
        gbAddOrgs.TabStop = False
        gbAddOrgs.Text = "Add Organizations"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(165, 306)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(22, 13)
        Label9.TabIndex = 43
        Label9.Text = "10."
        '
        'txtOrgName10
        '
        txtOrgName10.Location = New System.Drawing.Point(231, 303)
        txtOrgName10.Name = "txtOrgName10"
        txtOrgName10.Size = New System.Drawing.Size(216, 20)
        txtOrgName10.TabIndex = 40
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(165, 280)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(16, 13)
        Label10.TabIndex = 39
        Label10.Text = "9."
        '
        'txtOrgName9
        '
        txtOrgName9.Location = New System.Drawing.Point(231, 277)
        txtOrgName9.Name = "txtOrgName9"
        txtOrgName9.Size = New System.Drawing.Size(216, 20)
        txtOrgName9.TabIndex = 36
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(165, 254)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(16, 13)
        Label11.TabIndex = 35
        Label11.Text = "8."
        '
        'txtOrgName8
        '
        txtOrgName8.Location = New System.Drawing.Point(231, 251)
        txtOrgName8.Name = "txtOrgName8"
        txtOrgName8.Size = New System.Drawing.Size(216, 20)
        txtOrgName8.TabIndex = 32
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(165, 228)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(16, 13)
        Label12.TabIndex = 31
        Label12.Text = "7."
        '
        'txtOrgName7
        '
        txtOrgName7.Location = New System.Drawing.Point(231, 225)
        txtOrgName7.Name = "txtOrgName7"
        txtOrgName7.Size = New System.Drawing.Size(216, 20)
        txtOrgName7.TabIndex = 28
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(165, 202)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(16, 13)
        Label13.TabIndex = 27
        Label13.Text = "6."
        '
        'txtOrgName6
        '
        txtOrgName6.Location = New System.Drawing.Point(231, 199)
        txtOrgName6.Name = "txtOrgName6"
        txtOrgName6.Size = New System.Drawing.Size(216, 20)
        txtOrgName6.TabIndex = 24
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(165, 176)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(16, 13)
        Label14.TabIndex = 23
        Label14.Text = "5."
        '
        'txtOrgName5
        '
        txtOrgName5.Location = New System.Drawing.Point(231, 173)
        txtOrgName5.Name = "txtOrgName5"
        txtOrgName5.Size = New System.Drawing.Size(216, 20)
        txtOrgName5.TabIndex = 20
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(165, 150)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(16, 13)
        Label15.TabIndex = 19
        Label15.Text = "4."
        '
        'txtOrgName4
        '
        txtOrgName4.Location = New System.Drawing.Point(231, 147)
        txtOrgName4.Name = "txtOrgName4"
        txtOrgName4.Size = New System.Drawing.Size(216, 20)
        txtOrgName4.TabIndex = 16
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(165, 124)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(16, 13)
        Label16.TabIndex = 15
        Label16.Text = "3."
        '
        'txtOrgName3
        '
        txtOrgName3.Location = New System.Drawing.Point(231, 121)
        txtOrgName3.Name = "txtOrgName3"
        txtOrgName3.Size = New System.Drawing.Size(216, 20)
        txtOrgName3.TabIndex = 12
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(165, 98)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(16, 13)
        Label17.TabIndex = 11
        Label17.Text = "2."
        '
        'txtOrgName2
        '
        txtOrgName2.Location = New System.Drawing.Point(231, 95)
        txtOrgName2.Name = "txtOrgName2"
        txtOrgName2.Size = New System.Drawing.Size(216, 20)
        txtOrgName2.TabIndex = 8
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Location = New System.Drawing.Point(165, 72)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(16, 13)
        Label18.TabIndex = 7
        Label18.Text = "1."
        '
        'txtOrgName1
        '
        txtOrgName1.Location = New System.Drawing.Point(231, 69)
        txtOrgName1.Name = "txtOrgName1"
        txtOrgName1.Size = New System.Drawing.Size(216, 20)
        txtOrgName1.TabIndex = 4
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label21.Location = New System.Drawing.Point(228, 52)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(35, 13)
        Label21.TabIndex = 1
        Label21.Text = "Name"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.Location = New System.Drawing.Point(165, 52)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(44, 13)
        Label22.TabIndex = 0
        Label22.Text = "Number"
        '
        'LeaguesTab
        '
        LeaguesTab.Controls.Add(Button3)
        LeaguesTab.Controls.Add(grpBtnLeagues)
        LeaguesTab.Controls.Add(gbAddLeagues)
        LeaguesTab.Location = New System.Drawing.Point(4, 23)
        LeaguesTab.Name = "LeaguesTab"
        LeaguesTab.Size = New System.Drawing.Size(892, 527)
        LeaguesTab.TabIndex = 7
        LeaguesTab.Text = "Leagues"
        LeaguesTab.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Button3.Location = New System.Drawing.Point(650, 430)
        Button3.Name = "Button3"
        Button3.Size = New System.Drawing.Size(75, 24)
        Button3.TabIndex = 64
        Button3.Text = "QNumber"
        ToolTip1.SetToolTip(Button3, "Delete all Refs.")
        Button3.Visible = False
        '
        'grpBtnLeagues
        '
        grpBtnLeagues.Controls.Add(btnLeaguesClose)
        grpBtnLeagues.Controls.Add(btnLeaguesClear)
        grpBtnLeagues.Controls.Add(btnLeaguesAdd)
        grpBtnLeagues.Location = New System.Drawing.Point(248, 430)
        grpBtnLeagues.Name = "grpBtnLeagues"
        grpBtnLeagues.Size = New System.Drawing.Size(364, 48)
        grpBtnLeagues.TabIndex = 63
        grpBtnLeagues.TabStop = False
        '
        'btnLeaguesClose
        '
        btnLeaguesClose.Location = New System.Drawing.Point(253, 16)
        btnLeaguesClose.Name = "btnLeaguesClose"
        btnLeaguesClose.Size = New System.Drawing.Size(75, 24)
        btnLeaguesClose.TabIndex = 60
        btnLeaguesClose.Text = "Close"
        '
        'btnLeaguesClear
        '
        btnLeaguesClear.Location = New System.Drawing.Point(137, 16)
        btnLeaguesClear.Name = "btnLeaguesClear"
        btnLeaguesClear.Size = New System.Drawing.Size(75, 24)
        btnLeaguesClear.TabIndex = 59
        btnLeaguesClear.Text = "Clear"
        ToolTip1.SetToolTip(btnLeaguesClear, "Clear entries")
        '
        'btnLeaguesAdd
        '
        btnLeaguesAdd.Location = New System.Drawing.Point(23, 16)
        btnLeaguesAdd.Name = "btnLeaguesAdd"
        btnLeaguesAdd.Size = New System.Drawing.Size(75, 24)
        btnLeaguesAdd.TabIndex = 56
        btnLeaguesAdd.Text = "Add"
        ToolTip1.SetToolTip(btnLeaguesAdd, "Add the Organizations")
        btnLeaguesAdd.UseMnemonic = False
        '
        'gbAddLeagues
        '
        gbAddLeagues.Controls.Add(cmbLeague10)
        gbAddLeagues.Controls.Add(cmbLeague9)
        gbAddLeagues.Controls.Add(cmbLeague8)
        gbAddLeagues.Controls.Add(cmbLeague7)
        gbAddLeagues.Controls.Add(cmbLeague6)
        gbAddLeagues.Controls.Add(cmbLeague5)
        gbAddLeagues.Controls.Add(cmbLeague4)
        gbAddLeagues.Controls.Add(cmbLeague3)
        gbAddLeagues.Controls.Add(cmbLeague2)
        gbAddLeagues.Controls.Add(cmbLeague1)
        gbAddLeagues.Controls.Add(Label62)
        gbAddLeagues.Controls.Add(Label63)
        gbAddLeagues.Controls.Add(Label64)
        gbAddLeagues.Controls.Add(Label65)
        gbAddLeagues.Controls.Add(Label66)
        gbAddLeagues.Controls.Add(Label67)
        gbAddLeagues.Controls.Add(Label68)
        gbAddLeagues.Controls.Add(Label69)
        gbAddLeagues.Controls.Add(Label70)
        gbAddLeagues.Controls.Add(Label71)
        gbAddLeagues.Controls.Add(Label72)
        gbAddLeagues.Controls.Add(Label73)
        gbAddLeagues.Location = New System.Drawing.Point(140, 49)
        gbAddLeagues.Name = "gbAddLeagues"
        gbAddLeagues.Size = New System.Drawing.Size(613, 363)
        gbAddLeagues.TabIndex = 62
        gbAddLeagues.TabStop = False
        gbAddLeagues.Text = "Add Leagues"
        '
        'Label62
        '
        Label62.AutoSize = True
        Label62.Location = New System.Drawing.Point(165, 306)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(22, 13)
        Label62.TabIndex = 43
        Label62.Text = "10."
        '
        'Label63
        '
        Label63.AutoSize = True
        Label63.Location = New System.Drawing.Point(165, 280)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(16, 13)
        Label63.TabIndex = 39
        Label63.Text = "9."
        '
        'Label64
        '
        Label64.AutoSize = True
        Label64.Location = New System.Drawing.Point(165, 254)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(16, 13)
        Label64.TabIndex = 35
        Label64.Text = "8."
        '
        'Label65
        '
        Label65.AutoSize = True
        Label65.Location = New System.Drawing.Point(165, 228)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(16, 13)
        Label65.TabIndex = 31
        Label65.Text = "7."
        '
        'Label66
        '
        Label66.AutoSize = True
        Label66.Location = New System.Drawing.Point(165, 202)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(16, 13)
        Label66.TabIndex = 27
        Label66.Text = "6."
        '
        'Label67
        '
        Label67.AutoSize = True
        Label67.Location = New System.Drawing.Point(165, 176)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(16, 13)
        Label67.TabIndex = 23
        Label67.Text = "5."
        '
        'Label68
        '
        Label68.AutoSize = True
        Label68.Location = New System.Drawing.Point(165, 150)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(16, 13)
        Label68.TabIndex = 19
        Label68.Text = "4."
        '
        'Label69
        '
        Label69.AutoSize = True
        Label69.Location = New System.Drawing.Point(165, 124)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(16, 13)
        Label69.TabIndex = 15
        Label69.Text = "3."
        '
        'Label70
        '
        Label70.AutoSize = True
        Label70.Location = New System.Drawing.Point(165, 98)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(16, 13)
        Label70.TabIndex = 11
        Label70.Text = "2."
        '
        'Label71
        '
        Label71.AutoSize = True
        Label71.Location = New System.Drawing.Point(165, 72)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(16, 13)
        Label71.TabIndex = 7
        Label71.Text = "1."
        '
        'Label72
        '
        Label72.AutoSize = True
        Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label72.Location = New System.Drawing.Point(228, 52)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(35, 13)
        Label72.TabIndex = 1
        Label72.Text = "Name"
        '
        'Label73
        '
        Label73.AutoSize = True
        Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label73.Location = New System.Drawing.Point(165, 52)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(44, 13)
        Label73.TabIndex = 0
        Label73.Text = "Number"
        '
        'TeamsTab
        '
        TeamsTab.BackColor = System.Drawing.Color.LightBlue
        TeamsTab.Controls.Add(grpBtnTeams)
        TeamsTab.Controls.Add(gbAddTeams)
        TeamsTab.ImageIndex = 6
        TeamsTab.Location = New System.Drawing.Point(4, 23)
        TeamsTab.Name = "TeamsTab"
        TeamsTab.Size = New System.Drawing.Size(892, 527)
        TeamsTab.TabIndex = 2
        TeamsTab.Text = "Teams"
        TeamsTab.ToolTipText = "List Teams"
        TeamsTab.UseVisualStyleBackColor = True
        '
        'grpBtnTeams
        '
        grpBtnTeams.Controls.Add(btnTeamsClose)
        grpBtnTeams.Controls.Add(btnTeamClear)
        grpBtnTeams.Controls.Add(btnTeamSave)
        grpBtnTeams.Location = New System.Drawing.Point(229, 449)
        grpBtnTeams.Name = "grpBtnTeams"
        grpBtnTeams.Size = New System.Drawing.Size(364, 48)
        grpBtnTeams.TabIndex = 61
        grpBtnTeams.TabStop = False
        '
        'btnTeamsClose
        '
        btnTeamsClose.Location = New System.Drawing.Point(253, 16)
        btnTeamsClose.Name = "btnTeamsClose"
        btnTeamsClose.Size = New System.Drawing.Size(75, 24)
        btnTeamsClose.TabIndex = 60
        btnTeamsClose.Text = "Close"
        '
        'btnTeamClear
        '
        btnTeamClear.Location = New System.Drawing.Point(137, 16)
        btnTeamClear.Name = "btnTeamClear"
        btnTeamClear.Size = New System.Drawing.Size(75, 24)
        btnTeamClear.TabIndex = 59
        btnTeamClear.Text = "Clear"
        ToolTip1.SetToolTip(btnTeamClear, "Clear entries")
        '
        'btnTeamSave
        '
        btnTeamSave.Location = New System.Drawing.Point(23, 16)
        btnTeamSave.Name = "btnTeamSave"
        btnTeamSave.Size = New System.Drawing.Size(75, 24)
        btnTeamSave.TabIndex = 56
        btnTeamSave.Text = "Add"
        ToolTip1.SetToolTip(btnTeamSave, "Add the Teams")
        btnTeamSave.UseMnemonic = False
        '
        'gbAddTeams
        '
        gbAddTeams.Controls.Add(cmbTeamType10)
        gbAddTeams.Controls.Add(cmbTeamType9)
        gbAddTeams.Controls.Add(cmbTeamType8)
        gbAddTeams.Controls.Add(cmbTeamType7)
        gbAddTeams.Controls.Add(cmbTeamType6)
        gbAddTeams.Controls.Add(cmbTeamType5)
        gbAddTeams.Controls.Add(cmbTeamType4)
        gbAddTeams.Controls.Add(cmbTeamType3)
        gbAddTeams.Controls.Add(cmbTeamType2)
        gbAddTeams.Controls.Add(cmbTeamType1)
        gbAddTeams.Controls.Add(Label29)
        gbAddTeams.Controls.Add(Label30)
        gbAddTeams.Controls.Add(cmbSchClub)
        gbAddTeams.Controls.Add(Label5)
        gbAddTeams.Controls.Add(txtNN10)
        gbAddTeams.Controls.Add(Label6)
        gbAddTeams.Controls.Add(txtNN9)
        gbAddTeams.Controls.Add(Label7)
        gbAddTeams.Controls.Add(txtNN8)
        gbAddTeams.Controls.Add(Label8)
        gbAddTeams.Controls.Add(txtNN7)
        gbAddTeams.Controls.Add(Label19)
        gbAddTeams.Controls.Add(txtNN6)
        gbAddTeams.Controls.Add(Label20)
        gbAddTeams.Controls.Add(txtNN5)
        gbAddTeams.Controls.Add(Label23)
        gbAddTeams.Controls.Add(txtNN4)
        gbAddTeams.Controls.Add(Label24)
        gbAddTeams.Controls.Add(txtNN3)
        gbAddTeams.Controls.Add(Label25)
        gbAddTeams.Controls.Add(txtNN2)
        gbAddTeams.Controls.Add(Label26)
        gbAddTeams.Controls.Add(txtNN1)
        gbAddTeams.Controls.Add(Label27)
        gbAddTeams.Controls.Add(Label28)
        gbAddTeams.Location = New System.Drawing.Point(94, 49)
        gbAddTeams.Name = "gbAddTeams"
        gbAddTeams.Size = New System.Drawing.Size(613, 363)
        gbAddTeams.TabIndex = 60
        gbAddTeams.TabStop = False
        gbAddTeams.Text = "Add Teams"
        '
        'cmbTeamType10
        '
        cmbTeamType10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType10.Location = New System.Drawing.Point(201, 316)
        cmbTeamType10.Name = "cmbTeamType10"
        cmbTeamType10.Size = New System.Drawing.Size(157, 21)
        cmbTeamType10.TabIndex = 65
        ToolTip1.SetToolTip(cmbTeamType10, "Select or Enter the League. ")
        '
        'cmbTeamType9
        '
        cmbTeamType9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType9.Location = New System.Drawing.Point(201, 290)
        cmbTeamType9.Name = "cmbTeamType9"
        cmbTeamType9.Size = New System.Drawing.Size(157, 21)
        cmbTeamType9.TabIndex = 64
        ToolTip1.SetToolTip(cmbTeamType9, "Select or Enter the League. ")
        '
        'cmbTeamType8
        '
        cmbTeamType8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType8.Location = New System.Drawing.Point(201, 265)
        cmbTeamType8.Name = "cmbTeamType8"
        cmbTeamType8.Size = New System.Drawing.Size(157, 21)
        cmbTeamType8.TabIndex = 63
        ToolTip1.SetToolTip(cmbTeamType8, "Select or Enter the League. ")
        '
        'cmbTeamType7
        '
        cmbTeamType7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType7.Location = New System.Drawing.Point(201, 239)
        cmbTeamType7.Name = "cmbTeamType7"
        cmbTeamType7.Size = New System.Drawing.Size(157, 21)
        cmbTeamType7.TabIndex = 62
        ToolTip1.SetToolTip(cmbTeamType7, "Select or Enter the League. ")
        '
        'cmbTeamType6
        '
        cmbTeamType6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType6.Location = New System.Drawing.Point(201, 212)
        cmbTeamType6.Name = "cmbTeamType6"
        cmbTeamType6.Size = New System.Drawing.Size(157, 21)
        cmbTeamType6.TabIndex = 61
        ToolTip1.SetToolTip(cmbTeamType6, "Select or Enter the League. ")
        '
        'cmbTeamType5
        '
        cmbTeamType5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType5.Location = New System.Drawing.Point(201, 186)
        cmbTeamType5.Name = "cmbTeamType5"
        cmbTeamType5.Size = New System.Drawing.Size(157, 21)
        cmbTeamType5.TabIndex = 60
        ToolTip1.SetToolTip(cmbTeamType5, "Select or Enter the League. ")
        '
        'cmbTeamType4
        '
        cmbTeamType4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType4.Location = New System.Drawing.Point(201, 160)
        cmbTeamType4.Name = "cmbTeamType4"
        cmbTeamType4.Size = New System.Drawing.Size(157, 21)
        cmbTeamType4.TabIndex = 59
        ToolTip1.SetToolTip(cmbTeamType4, "Select or Enter the League. ")
        '
        'cmbTeamType3
        '
        cmbTeamType3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType3.Location = New System.Drawing.Point(201, 134)
        cmbTeamType3.Name = "cmbTeamType3"
        cmbTeamType3.Size = New System.Drawing.Size(157, 21)
        cmbTeamType3.TabIndex = 58
        ToolTip1.SetToolTip(cmbTeamType3, "Select or Enter the League. ")
        '
        'cmbTeamType2
        '
        cmbTeamType2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType2.Location = New System.Drawing.Point(201, 108)
        cmbTeamType2.Name = "cmbTeamType2"
        cmbTeamType2.Size = New System.Drawing.Size(157, 21)
        cmbTeamType2.TabIndex = 57
        ToolTip1.SetToolTip(cmbTeamType2, "Select or Enter the League. ")
        '
        'cmbTeamType1
        '
        cmbTeamType1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbTeamType1.Location = New System.Drawing.Point(201, 82)
        cmbTeamType1.Name = "cmbTeamType1"
        cmbTeamType1.Size = New System.Drawing.Size(157, 21)
        cmbTeamType1.TabIndex = 56
        ToolTip1.SetToolTip(cmbTeamType1, "Select or Enter the League. ")
        '
        'Label29
        '
        Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label29.Location = New System.Drawing.Point(198, 57)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(100, 23)
        Label29.TabIndex = 55
        Label29.Text = "League:"
        Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label30.Location = New System.Drawing.Point(83, 27)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(113, 23)
        Label30.TabIndex = 54
        Label30.Text = "School/Club/Group:"
        Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSchClub
        '
        cmbSchClub.BackColor = System.Drawing.Color.White
        cmbSchClub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbSchClub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbSchClub.Location = New System.Drawing.Point(201, 29)
        cmbSchClub.Name = "cmbSchClub"
        cmbSchClub.Size = New System.Drawing.Size(309, 21)
        cmbSchClub.TabIndex = 53
        ToolTip1.SetToolTip(cmbSchClub, "Organization (School/Club/Group) that Team is Associated with")
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(142, 316)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(22, 13)
        Label5.TabIndex = 43
        Label5.Text = "10."
        '
        'txtNN10
        '
        txtNN10.Location = New System.Drawing.Point(370, 316)
        txtNN10.Name = "txtNN10"
        txtNN10.Size = New System.Drawing.Size(140, 20)
        txtNN10.TabIndex = 40
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(142, 290)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(16, 13)
        Label6.TabIndex = 39
        Label6.Text = "9."
        '
        'txtNN9
        '
        txtNN9.Location = New System.Drawing.Point(370, 290)
        txtNN9.Name = "txtNN9"
        txtNN9.Size = New System.Drawing.Size(140, 20)
        txtNN9.TabIndex = 36
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(142, 264)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(16, 13)
        Label7.TabIndex = 35
        Label7.Text = "8."
        '
        'txtNN8
        '
        txtNN8.Location = New System.Drawing.Point(370, 264)
        txtNN8.Name = "txtNN8"
        txtNN8.Size = New System.Drawing.Size(140, 20)
        txtNN8.TabIndex = 32
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(142, 238)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(16, 13)
        Label8.TabIndex = 31
        Label8.Text = "7."
        '
        'txtNN7
        '
        txtNN7.Location = New System.Drawing.Point(370, 238)
        txtNN7.Name = "txtNN7"
        txtNN7.Size = New System.Drawing.Size(140, 20)
        txtNN7.TabIndex = 28
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Location = New System.Drawing.Point(142, 212)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(16, 13)
        Label19.TabIndex = 27
        Label19.Text = "6."
        '
        'txtNN6
        '
        txtNN6.Location = New System.Drawing.Point(370, 212)
        txtNN6.Name = "txtNN6"
        txtNN6.Size = New System.Drawing.Size(140, 20)
        txtNN6.TabIndex = 24
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(142, 186)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(16, 13)
        Label20.TabIndex = 23
        Label20.Text = "5."
        '
        'txtNN5
        '
        txtNN5.Location = New System.Drawing.Point(370, 186)
        txtNN5.Name = "txtNN5"
        txtNN5.Size = New System.Drawing.Size(140, 20)
        txtNN5.TabIndex = 20
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Location = New System.Drawing.Point(142, 160)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(16, 13)
        Label23.TabIndex = 19
        Label23.Text = "4."
        '
        'txtNN4
        '
        txtNN4.Location = New System.Drawing.Point(370, 160)
        txtNN4.Name = "txtNN4"
        txtNN4.Size = New System.Drawing.Size(140, 20)
        txtNN4.TabIndex = 16
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Location = New System.Drawing.Point(142, 134)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(16, 13)
        Label24.TabIndex = 15
        Label24.Text = "3."
        '
        'txtNN3
        '
        txtNN3.Location = New System.Drawing.Point(370, 134)
        txtNN3.Name = "txtNN3"
        txtNN3.Size = New System.Drawing.Size(140, 20)
        txtNN3.TabIndex = 12
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Location = New System.Drawing.Point(142, 108)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(16, 13)
        Label25.TabIndex = 11
        Label25.Text = "2."
        '
        'txtNN2
        '
        txtNN2.Location = New System.Drawing.Point(370, 108)
        txtNN2.Name = "txtNN2"
        txtNN2.Size = New System.Drawing.Size(140, 20)
        txtNN2.TabIndex = 8
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Location = New System.Drawing.Point(142, 82)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(16, 13)
        Label26.TabIndex = 7
        Label26.Text = "1."
        '
        'txtNN1
        '
        txtNN1.Location = New System.Drawing.Point(370, 82)
        txtNN1.Name = "txtNN1"
        txtNN1.Size = New System.Drawing.Size(140, 20)
        txtNN1.TabIndex = 4
        ToolTip1.SetToolTip(txtNN1, "Team NickName")
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.Location = New System.Drawing.Point(367, 65)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(57, 13)
        Label27.TabIndex = 1
        Label27.Text = "NickName"
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label28.Location = New System.Drawing.Point(142, 62)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(44, 13)
        Label28.TabIndex = 0
        Label28.Text = "Number"
        '
        'SitesTab
        '
        SitesTab.BackColor = System.Drawing.SystemColors.Window
        SitesTab.Controls.Add(grpBtnSites)
        SitesTab.Controls.Add(gbAddSites)
        SitesTab.ImageIndex = 5
        SitesTab.Location = New System.Drawing.Point(4, 23)
        SitesTab.Name = "SitesTab"
        SitesTab.Size = New System.Drawing.Size(892, 527)
        SitesTab.TabIndex = 5
        SitesTab.Text = "Sites"
        SitesTab.ToolTipText = "List Sites"
        '
        'grpBtnSites
        '
        grpBtnSites.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        grpBtnSites.Controls.Add(btnSitesClose)
        grpBtnSites.Controls.Add(btnSitesClear)
        grpBtnSites.Controls.Add(btnSitesAdd)
        grpBtnSites.Location = New System.Drawing.Point(216, 449)
        grpBtnSites.Name = "grpBtnSites"
        grpBtnSites.Size = New System.Drawing.Size(364, 48)
        grpBtnSites.TabIndex = 62
        grpBtnSites.TabStop = False
        '
        'btnSitesClose
        '
        btnSitesClose.Location = New System.Drawing.Point(253, 16)
        btnSitesClose.Name = "btnSitesClose"
        btnSitesClose.Size = New System.Drawing.Size(75, 24)
        btnSitesClose.TabIndex = 60
        btnSitesClose.Text = "Close"
        '
        'btnSitesClear
        '
        btnSitesClear.Location = New System.Drawing.Point(137, 16)
        btnSitesClear.Name = "btnSitesClear"
        btnSitesClear.Size = New System.Drawing.Size(75, 24)
        btnSitesClear.TabIndex = 59
        btnSitesClear.Text = "Clear"
        ToolTip1.SetToolTip(btnSitesClear, "Clear entries")
        '
        'btnSitesAdd
        '
        btnSitesAdd.Location = New System.Drawing.Point(23, 16)
        btnSitesAdd.Name = "btnSitesAdd"
        btnSitesAdd.Size = New System.Drawing.Size(75, 24)
        btnSitesAdd.TabIndex = 56
        btnSitesAdd.Text = "Add"
        ToolTip1.SetToolTip(btnSitesAdd, "Add the Sites")
        btnSitesAdd.UseMnemonic = False
        '
        'gbAddSites
        '
        gbAddSites.Controls.Add(Label43)
        gbAddSites.Controls.Add(cmbSitesSchClub)
        gbAddSites.Controls.Add(Label31)
        gbAddSites.Controls.Add(txtSiteName10)
        gbAddSites.Controls.Add(Label32)
        gbAddSites.Controls.Add(txtSiteName9)
        gbAddSites.Controls.Add(Label33)
        gbAddSites.Controls.Add(txtSiteName8)
        gbAddSites.Controls.Add(Label34)
        gbAddSites.Controls.Add(txtSiteName7)
        gbAddSites.Controls.Add(Label35)
        gbAddSites.Controls.Add(txtSiteName6)
        gbAddSites.Controls.Add(Label36)
        gbAddSites.Controls.Add(txtSiteName5)
        gbAddSites.Controls.Add(Label37)
        gbAddSites.Controls.Add(txtSiteName4)
        gbAddSites.Controls.Add(Label38)
        gbAddSites.Controls.Add(txtSiteName3)
        gbAddSites.Controls.Add(Label39)
        gbAddSites.Controls.Add(txtSiteName2)
        gbAddSites.Controls.Add(Label40)
        gbAddSites.Controls.Add(txtSiteName1)
        gbAddSites.Controls.Add(Label41)
        gbAddSites.Controls.Add(Label42)
        gbAddSites.Location = New System.Drawing.Point(82, 36)
        gbAddSites.Name = "gbAddSites"
        gbAddSites.Size = New System.Drawing.Size(613, 363)
        gbAddSites.TabIndex = 61
        gbAddSites.TabStop = False
        gbAddSites.Text = "Add Sites"
        '
        'Label43
        '
        Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label43.Location = New System.Drawing.Point(110, 29)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(113, 23)
        Label43.TabIndex = 56
        Label43.Text = "School/Club/Group:"
        Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSitesSchClub
        '
        cmbSitesSchClub.BackColor = System.Drawing.Color.White
        cmbSitesSchClub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbSitesSchClub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbSitesSchClub.Location = New System.Drawing.Point(231, 31)
        cmbSitesSchClub.Name = "cmbSitesSchClub"
        cmbSitesSchClub.Size = New System.Drawing.Size(216, 21)
        cmbSitesSchClub.TabIndex = 55
        ToolTip1.SetToolTip(cmbSitesSchClub, "Organization (School/Club/Group) that Site is Associated with")
        '
        'Label31
        '
        Label31.AutoSize = True
        Label31.Location = New System.Drawing.Point(165, 322)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(22, 13)
        Label31.TabIndex = 43
        Label31.Text = "10."
        '
        'txtSiteName10
        '
        txtSiteName10.Location = New System.Drawing.Point(231, 319)
        txtSiteName10.Name = "txtSiteName10"
        txtSiteName10.Size = New System.Drawing.Size(216, 20)
        txtSiteName10.TabIndex = 40
        '
        'Label32
        '
        Label32.AutoSize = True
        Label32.Location = New System.Drawing.Point(165, 296)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(16, 13)
        Label32.TabIndex = 39
        Label32.Text = "9."
        '
        'txtSiteName9
        '
        txtSiteName9.Location = New System.Drawing.Point(231, 293)
        txtSiteName9.Name = "txtSiteName9"
        txtSiteName9.Size = New System.Drawing.Size(216, 20)
        txtSiteName9.TabIndex = 36
        '
        'Label33
        '
        Label33.AutoSize = True
        Label33.Location = New System.Drawing.Point(165, 270)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(16, 13)
        Label33.TabIndex = 35
        Label33.Text = "8."
        '
        'txtSiteName8
        '
        txtSiteName8.Location = New System.Drawing.Point(231, 267)
        txtSiteName8.Name = "txtSiteName8"
        txtSiteName8.Size = New System.Drawing.Size(216, 20)
        txtSiteName8.TabIndex = 32
        '
        'Label34
        '
        Label34.AutoSize = True
        Label34.Location = New System.Drawing.Point(165, 244)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(16, 13)
        Label34.TabIndex = 31
        Label34.Text = "7."
        '
        'txtSiteName7
        '
        txtSiteName7.Location = New System.Drawing.Point(231, 241)
        txtSiteName7.Name = "txtSiteName7"
        txtSiteName7.Size = New System.Drawing.Size(216, 20)
        txtSiteName7.TabIndex = 28
        '
        'Label35
        '
        Label35.AutoSize = True
        Label35.Location = New System.Drawing.Point(165, 218)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(16, 13)
        Label35.TabIndex = 27
        Label35.Text = "6."
        '
        'txtSiteName6
        '
        txtSiteName6.Location = New System.Drawing.Point(231, 215)
        txtSiteName6.Name = "txtSiteName6"
        txtSiteName6.Size = New System.Drawing.Size(216, 20)
        txtSiteName6.TabIndex = 24
        '
        'Label36
        '
        Label36.AutoSize = True
        Label36.Location = New System.Drawing.Point(165, 192)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(16, 13)
        Label36.TabIndex = 23
        Label36.Text = "5."
        '
        'txtSiteName5
        '
        txtSiteName5.Location = New System.Drawing.Point(231, 189)
        txtSiteName5.Name = "txtSiteName5"
        txtSiteName5.Size = New System.Drawing.Size(216, 20)
        txtSiteName5.TabIndex = 20
        '
        'Label37
        '
        Label37.AutoSize = True
        Label37.Location = New System.Drawing.Point(165, 166)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(16, 13)
        Label37.TabIndex = 19
        Label37.Text = "4."
        '
        'txtSiteName4
        '
        txtSiteName4.Location = New System.Drawing.Point(231, 163)
        txtSiteName4.Name = "txtSiteName4"
        txtSiteName4.Size = New System.Drawing.Size(216, 20)
        txtSiteName4.TabIndex = 16
        '
        'Label38
        '
        Label38.AutoSize = True
        Label38.Location = New System.Drawing.Point(165, 140)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(16, 13)
        Label38.TabIndex = 15
        Label38.Text = "3."
        '
        'txtSiteName3
        '
        txtSiteName3.Location = New System.Drawing.Point(231, 137)
        txtSiteName3.Name = "txtSiteName3"
        txtSiteName3.Size = New System.Drawing.Size(216, 20)
        txtSiteName3.TabIndex = 12
        '
        'Label39
        '
        Label39.AutoSize = True
        Label39.Location = New System.Drawing.Point(165, 114)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(16, 13)
        Label39.TabIndex = 11
        Label39.Text = "2."
        '
        'txtSiteName2
        '
        txtSiteName2.Location = New System.Drawing.Point(231, 111)
        txtSiteName2.Name = "txtSiteName2"
        txtSiteName2.Size = New System.Drawing.Size(216, 20)
        txtSiteName2.TabIndex = 8
        '
        'Label40
        '
        Label40.AutoSize = True
        Label40.Location = New System.Drawing.Point(165, 88)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(16, 13)
        Label40.TabIndex = 7
        Label40.Text = "1."
        '
        'txtSiteName1
        '
        txtSiteName1.Location = New System.Drawing.Point(231, 85)
        txtSiteName1.Name = "txtSiteName1"
        txtSiteName1.Size = New System.Drawing.Size(216, 20)
        txtSiteName1.TabIndex = 4
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label41.Location = New System.Drawing.Point(228, 68)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(35, 13)
        Label41.TabIndex = 1
        Label41.Text = "Name"
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label42.Location = New System.Drawing.Point(165, 68)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(44, 13)
        Label42.TabIndex = 0
        Label42.Text = "Number"
        '
        'GamesTab
        '
        GamesTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        GamesTab.Controls.Add(gbAddGames)
        GamesTab.Controls.Add(grpBtnGames)
        GamesTab.ImageIndex = 3
        GamesTab.Location = New System.Drawing.Point(4, 23)
        GamesTab.Name = "GamesTab"
        GamesTab.Size = New System.Drawing.Size(892, 527)
        GamesTab.TabIndex = 3
        GamesTab.Text = "Games"
        GamesTab.ToolTipText = "List Games"
        GamesTab.UseVisualStyleBackColor = True
        '
        'gbAddGames
        '
        gbAddGames.Controls.Add(Label61)
        gbAddGames.Controls.Add(cmbGameSite10)
        gbAddGames.Controls.Add(cmbGameSite9)
        gbAddGames.Controls.Add(cmbGameSite8)
        gbAddGames.Controls.Add(cmbGameSite7)
        gbAddGames.Controls.Add(cmbGameSite6)
        gbAddGames.Controls.Add(cmbGameSite5)
        gbAddGames.Controls.Add(cmbGameSite4)
        gbAddGames.Controls.Add(cmbGameSite3)
        gbAddGames.Controls.Add(cmbGameSite2)
        gbAddGames.Controls.Add(cmbGameSite1)
        gbAddGames.Controls.Add(Label60)
        gbAddGames.Controls.Add(Label59)
        gbAddGames.Controls.Add(GroupBox1)
        gbAddGames.Controls.Add(dtpGameTime10)
        gbAddGames.Controls.Add(dtpGameDate10)
        gbAddGames.Controls.Add(dtpGameTime9)
        gbAddGames.Controls.Add(dtpGameDate9)
        gbAddGames.Controls.Add(dtpGameTime8)
        gbAddGames.Controls.Add(dtpGameDate8)
        gbAddGames.Controls.Add(dtpGameTime7)
        gbAddGames.Controls.Add(dtpGameDate7)
        gbAddGames.Controls.Add(dtpGameTime6)
        gbAddGames.Controls.Add(dtpGameDate6)
        gbAddGames.Controls.Add(dtpGameTime5)
        gbAddGames.Controls.Add(dtpGameDate5)
        gbAddGames.Controls.Add(dtpGameTime4)
        gbAddGames.Controls.Add(dtpGameDate4)
        gbAddGames.Controls.Add(dtpGameTime3)
        gbAddGames.Controls.Add(dtpGameDate3)
        gbAddGames.Controls.Add(dtpGameTime2)
        gbAddGames.Controls.Add(dtpGameDate2)
        gbAddGames.Controls.Add(dtpGameTime1)
        gbAddGames.Controls.Add(dtpGameDate1)
        gbAddGames.Controls.Add(Label45)
        gbAddGames.Controls.Add(cmbVisitor10)
        gbAddGames.Controls.Add(cmbVisitor9)
        gbAddGames.Controls.Add(cmbVisitor8)
        gbAddGames.Controls.Add(cmbVisitor7)
        gbAddGames.Controls.Add(cmbVisitor6)
        gbAddGames.Controls.Add(cmbVisitor5)
        gbAddGames.Controls.Add(cmbVisitor4)
        gbAddGames.Controls.Add(cmbVisitor3)
        gbAddGames.Controls.Add(cmbVisitor2)
        gbAddGames.Controls.Add(cmbVisitor1)
        gbAddGames.Controls.Add(cmbHomeTeam10)
        gbAddGames.Controls.Add(cmbHomeTeam9)
        gbAddGames.Controls.Add(cmbHomeTeam8)
        gbAddGames.Controls.Add(cmbHomeTeam7)
        gbAddGames.Controls.Add(cmbHomeTeam6)
        gbAddGames.Controls.Add(cmbHomeTeam5)
        gbAddGames.Controls.Add(cmbHomeTeam4)
        gbAddGames.Controls.Add(cmbHomeTeam3)
        gbAddGames.Controls.Add(cmbHomeTeam2)
        gbAddGames.Controls.Add(cmbHomeTeam1)
        gbAddGames.Controls.Add(Label44)
        gbAddGames.Controls.Add(Label46)
        gbAddGames.Controls.Add(Label47)
        gbAddGames.Controls.Add(Label48)
        gbAddGames.Controls.Add(Label49)
        gbAddGames.Controls.Add(Label50)
        gbAddGames.Controls.Add(Label51)
        gbAddGames.Controls.Add(Label52)
        gbAddGames.Controls.Add(Label53)
        gbAddGames.Controls.Add(Label54)
        gbAddGames.Controls.Add(Label55)
        gbAddGames.Controls.Add(Label57)
        gbAddGames.Location = New System.Drawing.Point(26, 53)
        gbAddGames.Name = "gbAddGames"
        gbAddGames.Size = New System.Drawing.Size(844, 400)
        gbAddGames.TabIndex = 61
        gbAddGames.TabStop = False
        gbAddGames.Text = "Add Games"
        '
        'Label61
        '
        Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label61.Location = New System.Drawing.Point(666, 89)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(100, 23)
        Label61.TabIndex = 114
        Label61.Text = "GameSite:"
        Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbGameSite10
        '
        cmbGameSite10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite10.Location = New System.Drawing.Point(669, 348)
        cmbGameSite10.Name = "cmbGameSite10"
        cmbGameSite10.Size = New System.Drawing.Size(157, 21)
        cmbGameSite10.TabIndex = 113
        '
        'cmbGameSite9
        '
        cmbGameSite9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite9.Location = New System.Drawing.Point(669, 322)
        cmbGameSite9.Name = "cmbGameSite9"
        cmbGameSite9.Size = New System.Drawing.Size(157, 21)
        cmbGameSite9.TabIndex = 112
        '
        'cmbGameSite8
        '
        cmbGameSite8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite8.Location = New System.Drawing.Point(669, 297)
        cmbGameSite8.Name = "cmbGameSite8"
        cmbGameSite8.Size = New System.Drawing.Size(157, 21)
        cmbGameSite8.TabIndex = 111
        '
        'cmbGameSite7
        '
        cmbGameSite7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite7.Location = New System.Drawing.Point(669, 271)
        cmbGameSite7.Name = "cmbGameSite7"
        cmbGameSite7.Size = New System.Drawing.Size(157, 21)
        cmbGameSite7.TabIndex = 110
        '
        'cmbGameSite6
        '
        cmbGameSite6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite6.Location = New System.Drawing.Point(669, 244)
        cmbGameSite6.Name = "cmbGameSite6"
        cmbGameSite6.Size = New System.Drawing.Size(157, 21)
        cmbGameSite6.TabIndex = 109
        '
        'cmbGameSite5
        '
        cmbGameSite5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite5.Location = New System.Drawing.Point(669, 218)
        cmbGameSite5.Name = "cmbGameSite5"
        cmbGameSite5.Size = New System.Drawing.Size(157, 21)
        cmbGameSite5.TabIndex = 108
        '
        'cmbGameSite4
        '
        cmbGameSite4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite4.Location = New System.Drawing.Point(669, 192)
        cmbGameSite4.Name = "cmbGameSite4"
        cmbGameSite4.Size = New System.Drawing.Size(157, 21)
        cmbGameSite4.TabIndex = 107
        '
        'cmbGameSite3
        '
        cmbGameSite3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite3.Location = New System.Drawing.Point(669, 166)
        cmbGameSite3.Name = "cmbGameSite3"
        cmbGameSite3.Size = New System.Drawing.Size(157, 21)
        cmbGameSite3.TabIndex = 106
        '
        'cmbGameSite2
        '
        cmbGameSite2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite2.Location = New System.Drawing.Point(669, 140)
        cmbGameSite2.Name = "cmbGameSite2"
        cmbGameSite2.Size = New System.Drawing.Size(157, 21)
        cmbGameSite2.TabIndex = 105
        '
        'cmbGameSite1
        '
        cmbGameSite1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGameSite1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGameSite1.Location = New System.Drawing.Point(669, 114)
        cmbGameSite1.Name = "cmbGameSite1"
        cmbGameSite1.Size = New System.Drawing.Size(157, 21)
        cmbGameSite1.TabIndex = 104
        '
        'Label60
        '
        Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label60.Location = New System.Drawing.Point(582, 89)
        Label60.Name = "Label60"
        Label60.Size = New System.Drawing.Size(78, 23)
        Label60.TabIndex = 103
        Label60.Text = "GameTime:"
        Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label59.Location = New System.Drawing.Point(410, 89)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(169, 23)
        Label59.TabIndex = 102
        Label59.Text = "GameDate:"
        Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(Label58)
        GroupBox1.Controls.Add(cmbGamesLeague)
        GroupBox1.Controls.Add(Label56)
        GroupBox1.Controls.Add(cmbGamesSchClub)
        GroupBox1.Location = New System.Drawing.Point(23, 19)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(702, 59)
        GroupBox1.TabIndex = 101
        GroupBox1.TabStop = False
        GroupBox1.Text = "Limit Selectable Teams to:"
        '
        'Label58
        '
        Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label58.Location = New System.Drawing.Point(356, 17)
        Label58.Name = "Label58"
        HP.SetShowHelp(Label58, True)
        Label58.Size = New System.Drawing.Size(67, 23)
        Label58.TabIndex = 104
        Label58.Text = "League:"
        Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGamesLeague
        '
        cmbGamesLeague.BackColor = System.Drawing.Color.White
        cmbGamesLeague.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGamesLeague.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGamesLeague.Location = New System.Drawing.Point(428, 19)
        cmbGamesLeague.Name = "cmbGamesTeamType"
        cmbGamesLeague.Size = New System.Drawing.Size(207, 21)
        cmbGamesLeague.TabIndex = 103
        ToolTip1.SetToolTip(cmbGamesLeague, "Limit to selected League")
        '
        'Label56
        '
        Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label56.Location = New System.Drawing.Point(17, 17)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(113, 23)
        Label56.TabIndex = 102
        Label56.Text = "School/Club/Group:"
        Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGamesSchClub
        '
        cmbGamesSchClub.BackColor = System.Drawing.Color.White
        cmbGamesSchClub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbGamesSchClub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbGamesSchClub.Location = New System.Drawing.Point(135, 19)
        cmbGamesSchClub.Name = "cmbGamesSchClub"
        cmbGamesSchClub.Size = New System.Drawing.Size(207, 21)
        cmbGamesSchClub.TabIndex = 101
        ToolTip1.SetToolTip(cmbGamesSchClub, "Organization (School/Club/Group) that Team is Associated with")
        '
        'dtpGameTime10
        '
        dtpGameTime10.CustomFormat = "hh:mm tt "
        dtpGameTime10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime10.Location = New System.Drawing.Point(585, 349)
        dtpGameTime10.Name = "dtpGameTime10"
        dtpGameTime10.ShowUpDown = True
        dtpGameTime10.Size = New System.Drawing.Size(75, 20)
        dtpGameTime10.TabIndex = 96
        ToolTip1.SetToolTip(dtpGameTime10, "Set the Game Time")
        '
        'dtpGameDate10
        '
        dtpGameDate10.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate10.Location = New System.Drawing.Point(413, 349)
        dtpGameDate10.Name = "dtpGameDate10"
        dtpGameDate10.Size = New System.Drawing.Size(166, 20)
        dtpGameDate10.TabIndex = 95
        ToolTip1.SetToolTip(dtpGameDate10, "Set the Game Date")
        '
        'dtpGameTime9
        '
        dtpGameTime9.CustomFormat = "hh:mm tt "
        dtpGameTime9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime9.Location = New System.Drawing.Point(585, 323)
        dtpGameTime9.Name = "dtpGameTime9"
        dtpGameTime9.ShowUpDown = True
        dtpGameTime9.Size = New System.Drawing.Size(75, 20)
        dtpGameTime9.TabIndex = 94
        ToolTip1.SetToolTip(dtpGameTime9, "Set the Game Time")
        '
        'dtpGameDate9
        '
        dtpGameDate9.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate9.Location = New System.Drawing.Point(413, 323)
        dtpGameDate9.Name = "dtpGameDate9"
        dtpGameDate9.Size = New System.Drawing.Size(166, 20)
        dtpGameDate9.TabIndex = 93
        ToolTip1.SetToolTip(dtpGameDate9, "Set the Game Date")
        '
        'dtpGameTime8
        '
        dtpGameTime8.CustomFormat = "hh:mm tt "
        dtpGameTime8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime8.Location = New System.Drawing.Point(585, 298)
        dtpGameTime8.Name = "dtpGameTime8"
        dtpGameTime8.ShowUpDown = True
        dtpGameTime8.Size = New System.Drawing.Size(75, 20)
        dtpGameTime8.TabIndex = 92
        ToolTip1.SetToolTip(dtpGameTime8, "Set the Game Time")
        '
        'dtpGameDate8
        '
        dtpGameDate8.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate8.Location = New System.Drawing.Point(413, 298)
        dtpGameDate8.Name = "dtpGameDate8"
        dtpGameDate8.Size = New System.Drawing.Size(166, 20)
        dtpGameDate8.TabIndex = 91
        ToolTip1.SetToolTip(dtpGameDate8, "Set the Game Date")
        '
        'dtpGameTime7
        '
        dtpGameTime7.CustomFormat = "hh:mm tt "
        dtpGameTime7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime7.Location = New System.Drawing.Point(585, 272)
        dtpGameTime7.Name = "dtpGameTime7"
        dtpGameTime7.ShowUpDown = True
        dtpGameTime7.Size = New System.Drawing.Size(75, 20)
        dtpGameTime7.TabIndex = 90
        ToolTip1.SetToolTip(dtpGameTime7, "Set the Game Time")
        '
        'dtpGameDate7
        '
        dtpGameDate7.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate7.Location = New System.Drawing.Point(413, 272)
        dtpGameDate7.Name = "dtpGameDate7"
        dtpGameDate7.Size = New System.Drawing.Size(166, 20)
        dtpGameDate7.TabIndex = 89
        ToolTip1.SetToolTip(dtpGameDate7, "Set the Game Date")
        '
        'dtpGameTime6
        '
        dtpGameTime6.CustomFormat = "hh:mm tt "
        dtpGameTime6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime6.Location = New System.Drawing.Point(585, 245)
        dtpGameTime6.Name = "dtpGameTime6"
        dtpGameTime6.ShowUpDown = True
        dtpGameTime6.Size = New System.Drawing.Size(75, 20)
        dtpGameTime6.TabIndex = 88
        ToolTip1.SetToolTip(dtpGameTime6, "Set the Game Time")
        '
        'dtpGameDate6
        '
        dtpGameDate6.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate6.Location = New System.Drawing.Point(413, 245)
        dtpGameDate6.Name = "dtpGameDate6"
        dtpGameDate6.Size = New System.Drawing.Size(166, 20)
        dtpGameDate6.TabIndex = 87
        ToolTip1.SetToolTip(dtpGameDate6, "Set the Game Date")
        '
        'dtpGameTime5
        '
        dtpGameTime5.CustomFormat = "hh:mm tt "
        dtpGameTime5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime5.Location = New System.Drawing.Point(585, 219)
        dtpGameTime5.Name = "dtpGameTime5"
        dtpGameTime5.ShowUpDown = True
        dtpGameTime5.Size = New System.Drawing.Size(75, 20)
        dtpGameTime5.TabIndex = 86
        ToolTip1.SetToolTip(dtpGameTime5, "Set the Game Time")
        '
        'dtpGameDate5
        '
        dtpGameDate5.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate5.Location = New System.Drawing.Point(413, 219)
        dtpGameDate5.Name = "dtpGameDate5"
        dtpGameDate5.Size = New System.Drawing.Size(166, 20)
        dtpGameDate5.TabIndex = 85
        ToolTip1.SetToolTip(dtpGameDate5, "Set the Game Date")
        '
        'dtpGameTime4
        '
        dtpGameTime4.CustomFormat = "hh:mm tt "
        dtpGameTime4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime4.Location = New System.Drawing.Point(585, 193)
        dtpGameTime4.Name = "dtpGameTime4"
        dtpGameTime4.ShowUpDown = True
        dtpGameTime4.Size = New System.Drawing.Size(75, 20)
        dtpGameTime4.TabIndex = 84
        ToolTip1.SetToolTip(dtpGameTime4, "Set the Game Time")
        '
        'dtpGameDate4
        '
        dtpGameDate4.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate4.Location = New System.Drawing.Point(413, 193)
        dtpGameDate4.Name = "dtpGameDate4"
        dtpGameDate4.Size = New System.Drawing.Size(166, 20)
        dtpGameDate4.TabIndex = 83
        ToolTip1.SetToolTip(dtpGameDate4, "Set the Game Date")
        '
        'dtpGameTime3
        '
        dtpGameTime3.CustomFormat = "hh:mm tt "
        dtpGameTime3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime3.Location = New System.Drawing.Point(585, 167)
        dtpGameTime3.Name = "dtpGameTime3"
        dtpGameTime3.ShowUpDown = True
        dtpGameTime3.Size = New System.Drawing.Size(75, 20)
        dtpGameTime3.TabIndex = 82
        ToolTip1.SetToolTip(dtpGameTime3, "Set the Game Time")
        '
        'dtpGameDate3
        '
        dtpGameDate3.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate3.Location = New System.Drawing.Point(413, 167)
        dtpGameDate3.Name = "dtpGameDate3"
        dtpGameDate3.Size = New System.Drawing.Size(166, 20)
        dtpGameDate3.TabIndex = 81
        ToolTip1.SetToolTip(dtpGameDate3, "Set the Game Date")
        '
        'dtpGameTime2
        '
        dtpGameTime2.CustomFormat = "hh:mm tt "
        dtpGameTime2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime2.Location = New System.Drawing.Point(585, 141)
        dtpGameTime2.Name = "dtpGameTime2"
        dtpGameTime2.ShowUpDown = True
        dtpGameTime2.Size = New System.Drawing.Size(75, 20)
        dtpGameTime2.TabIndex = 80
        ToolTip1.SetToolTip(dtpGameTime2, "Set the Game Time")
        '
        'dtpGameDate2
        '
        dtpGameDate2.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate2.Location = New System.Drawing.Point(413, 141)
        dtpGameDate2.Name = "dtpGameDate2"
        dtpGameDate2.Size = New System.Drawing.Size(166, 20)
        dtpGameDate2.TabIndex = 79
        ToolTip1.SetToolTip(dtpGameDate2, "Set the Game Date")
        '
        'dtpGameTime1
        '
        dtpGameTime1.CustomFormat = "hh:mm tt "
        dtpGameTime1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameTime1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameTime1.Location = New System.Drawing.Point(585, 115)
        dtpGameTime1.Name = "dtpGameTime1"
        dtpGameTime1.ShowUpDown = True
        dtpGameTime1.Size = New System.Drawing.Size(75, 20)
        dtpGameTime1.TabIndex = 78
        ToolTip1.SetToolTip(dtpGameTime1, "Set the Game Time")
        '
        'dtpGameDate1
        '
        dtpGameDate1.CustomFormat = "MM/dd/yy - dddd "
        dtpGameDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dtpGameDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtpGameDate1.Location = New System.Drawing.Point(413, 115)
        dtpGameDate1.Name = "dtpGameDate1"
        dtpGameDate1.Size = New System.Drawing.Size(166, 20)
        dtpGameDate1.TabIndex = 77
        ToolTip1.SetToolTip(dtpGameDate1, "Set the Game Date")
        '
        'Label45
        '
        Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label45.Location = New System.Drawing.Point(247, 89)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(100, 23)
        Label45.TabIndex = 76
        Label45.Text = "Visitor:"
        Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbVisitor10
        '
        cmbVisitor10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor10.Location = New System.Drawing.Point(250, 348)
        cmbVisitor10.Name = "cmbVisitor10"
        cmbVisitor10.Size = New System.Drawing.Size(157, 21)
        cmbVisitor10.TabIndex = 75
        '
        'cmbVisitor9
        '
        cmbVisitor9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor9.Location = New System.Drawing.Point(250, 322)
        cmbVisitor9.Name = "cmbVisitor9"
        cmbVisitor9.Size = New System.Drawing.Size(157, 21)
        cmbVisitor9.TabIndex = 74
        '
        'cmbVisitor8
        '
        cmbVisitor8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor8.Location = New System.Drawing.Point(250, 297)
        cmbVisitor8.Name = "cmbVisitor8"
        cmbVisitor8.Size = New System.Drawing.Size(157, 21)
        cmbVisitor8.TabIndex = 73
        '
        'cmbVisitor7
        '
        cmbVisitor7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor7.Location = New System.Drawing.Point(250, 271)
        cmbVisitor7.Name = "cmbVisitor7"
        cmbVisitor7.Size = New System.Drawing.Size(157, 21)
        cmbVisitor7.TabIndex = 72
        '
        'cmbVisitor6
        '
        cmbVisitor6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor6.Location = New System.Drawing.Point(250, 244)
        cmbVisitor6.Name = "cmbVisitor6"
        cmbVisitor6.Size = New System.Drawing.Size(157, 21)
        cmbVisitor6.TabIndex = 71
        '
        'cmbVisitor5
        '
        cmbVisitor5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor5.Location = New System.Drawing.Point(250, 218)
        cmbVisitor5.Name = "cmbVisitor5"
        cmbVisitor5.Size = New System.Drawing.Size(157, 21)
        cmbVisitor5.TabIndex = 70
        '
        'cmbVisitor4
        '
        cmbVisitor4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor4.Location = New System.Drawing.Point(250, 192)
        cmbVisitor4.Name = "cmbVisitor4"
        cmbVisitor4.Size = New System.Drawing.Size(157, 21)
        cmbVisitor4.TabIndex = 69
        '
        'cmbVisitor3
        '
        cmbVisitor3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor3.Location = New System.Drawing.Point(250, 166)
        cmbVisitor3.Name = "cmbVisitor3"
        cmbVisitor3.Size = New System.Drawing.Size(157, 21)
        cmbVisitor3.TabIndex = 68
        '
        'cmbVisitor2
        '
        cmbVisitor2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor2.Location = New System.Drawing.Point(250, 140)
        cmbVisitor2.Name = "cmbVisitor2"
        cmbVisitor2.Size = New System.Drawing.Size(157, 21)
        cmbVisitor2.TabIndex = 67
        '
        'cmbVisitor1
        '
        cmbVisitor1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbVisitor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbVisitor1.Location = New System.Drawing.Point(250, 114)
        cmbVisitor1.Name = "cmbVisitor1"
        cmbVisitor1.Size = New System.Drawing.Size(157, 21)
        cmbVisitor1.TabIndex = 66
        '
        'cmbHomeTeam10
        '
        cmbHomeTeam10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam10.Location = New System.Drawing.Point(81, 348)
        cmbHomeTeam10.Name = "cmbHomeTeam10"
        cmbHomeTeam10.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam10.TabIndex = 65
        '
        'cmbHomeTeam9
        '
        cmbHomeTeam9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam9.Location = New System.Drawing.Point(81, 322)
        cmbHomeTeam9.Name = "cmbHomeTeam9"
        cmbHomeTeam9.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam9.TabIndex = 64
        '
        'cmbHomeTeam8
        '
        cmbHomeTeam8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam8.Location = New System.Drawing.Point(81, 297)
        cmbHomeTeam8.Name = "cmbHomeTeam8"
        cmbHomeTeam8.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam8.TabIndex = 63
        '
        'cmbHomeTeam7
        '
        cmbHomeTeam7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam7.Location = New System.Drawing.Point(81, 271)
        cmbHomeTeam7.Name = "cmbHomeTeam7"
        cmbHomeTeam7.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam7.TabIndex = 62
        '
        'cmbHomeTeam6
        '
        cmbHomeTeam6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam6.Location = New System.Drawing.Point(81, 244)
        cmbHomeTeam6.Name = "cmbHomeTeam6"
        cmbHomeTeam6.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam6.TabIndex = 61
        '
        'cmbHomeTeam5
        '
        cmbHomeTeam5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam5.Location = New System.Drawing.Point(81, 218)
        cmbHomeTeam5.Name = "cmbHomeTeam5"
        cmbHomeTeam5.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam5.TabIndex = 60
        '
        'cmbHomeTeam4
        '
        cmbHomeTeam4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam4.Location = New System.Drawing.Point(81, 192)
        cmbHomeTeam4.Name = "cmbHomeTeam4"
        cmbHomeTeam4.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam4.TabIndex = 59
        '
        'cmbHomeTeam3
        '
        cmbHomeTeam3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam3.Location = New System.Drawing.Point(81, 166)
        cmbHomeTeam3.Name = "cmbHomeTeam3"
        cmbHomeTeam3.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam3.TabIndex = 58
        '
        'cmbHomeTeam2
        '
        cmbHomeTeam2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam2.Location = New System.Drawing.Point(81, 140)
        cmbHomeTeam2.Name = "cmbHomeTeam2"
        cmbHomeTeam2.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam2.TabIndex = 57
        '
        'cmbHomeTeam1
        '
        cmbHomeTeam1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbHomeTeam1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbHomeTeam1.Location = New System.Drawing.Point(81, 114)
        cmbHomeTeam1.Name = "cmbHomeTeam1"
        cmbHomeTeam1.Size = New System.Drawing.Size(157, 21)
        cmbHomeTeam1.TabIndex = 56
        '
        'Label44
        '
        Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.Location = New System.Drawing.Point(78, 89)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(100, 23)
        Label44.TabIndex = 55
        Label44.Text = "Home Team:"
        Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Location = New System.Drawing.Point(22, 348)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(22, 13)
        Label46.TabIndex = 43
        Label46.Text = "10."
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Location = New System.Drawing.Point(22, 322)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(16, 13)
        Label47.TabIndex = 39
        Label47.Text = "9."
        '
        'Label48
        '
        Label48.AutoSize = True
        Label48.Location = New System.Drawing.Point(22, 296)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(16, 13)
        Label48.TabIndex = 35
        Label48.Text = "8."
        '
        'Label49
        '
        Label49.AutoSize = True
        Label49.Location = New System.Drawing.Point(22, 270)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(16, 13)
        Label49.TabIndex = 31
        Label49.Text = "7."
        '
        'Label50
        '
        Label50.AutoSize = True
        Label50.Location = New System.Drawing.Point(22, 244)
        Label50.Name = "Label50"
        Label50.Size = New System.Drawing.Size(16, 13)
        Label50.TabIndex = 27
        Label50.Text = "6."
        '
        'Label51
        '
        Label51.AutoSize = True
        Label51.Location = New System.Drawing.Point(22, 218)
        Label51.Name = "Label51"
        Label51.Size = New System.Drawing.Size(16, 13)
        Label51.TabIndex = 23
        Label51.Text = "5."
        '
        'Label52
        '
        Label52.AutoSize = True
        Label52.Location = New System.Drawing.Point(22, 192)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(16, 13)
        Label52.TabIndex = 19
        Label52.Text = "4."
        '
        'Label53
        '
        Label53.AutoSize = True
        Label53.Location = New System.Drawing.Point(22, 166)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(16, 13)
        Label53.TabIndex = 15
        Label53.Text = "3."
        '
        'Label54
        '
        Label54.AutoSize = True
        Label54.Location = New System.Drawing.Point(22, 140)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(16, 13)
        Label54.TabIndex = 11
        Label54.Text = "2."
        '
        'Label55
        '
        Label55.AutoSize = True
        Label55.Location = New System.Drawing.Point(22, 114)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(16, 13)
        Label55.TabIndex = 7
        Label55.Text = "1."
        '
        'Label57
        '
        Label57.AutoSize = True
        Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label57.Location = New System.Drawing.Point(22, 94)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(44, 13)
        Label57.TabIndex = 0
        Label57.Text = "Number"
        '
        'grpBtnGames
        '
        grpBtnGames.Controls.Add(btnGamesClose)
        grpBtnGames.Controls.Add(btnGamesClear)
        grpBtnGames.Controls.Add(btnGamesAdd)
        grpBtnGames.Location = New System.Drawing.Point(235, 459)
        grpBtnGames.Name = "grpBtnGames"
        grpBtnGames.Size = New System.Drawing.Size(364, 48)
        grpBtnGames.TabIndex = 58
        grpBtnGames.TabStop = False
        '
        'btnGamesClose
        '
        btnGamesClose.Location = New System.Drawing.Point(253, 16)
        btnGamesClose.Name = "btnGamesClose"
        btnGamesClose.Size = New System.Drawing.Size(75, 24)
        btnGamesClose.TabIndex = 60
        btnGamesClose.Text = "Close"
        '
        'btnGamesClear
        '
        btnGamesClear.Location = New System.Drawing.Point(137, 16)
        btnGamesClear.Name = "btnGamesClear"
        btnGamesClear.Size = New System.Drawing.Size(75, 24)
        btnGamesClear.TabIndex = 59
        btnGamesClear.Text = "Clear"
        ToolTip1.SetToolTip(btnGamesClear, "Clear entries")
        '
        'btnGamesAdd
        '
        btnGamesAdd.Location = New System.Drawing.Point(23, 16)
        btnGamesAdd.Name = "btnGamesAdd"
        btnGamesAdd.Size = New System.Drawing.Size(75, 24)
        btnGamesAdd.TabIndex = 56
        btnGamesAdd.Text = "Add"
        ToolTip1.SetToolTip(btnGamesAdd, "Add the Games")
        btnGamesAdd.UseMnemonic = False
        '
        'AsssTab
        '
        AsssTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        AsssTab.ImageIndex = 4
        AsssTab.Location = New System.Drawing.Point(4, 23)
        AsssTab.Name = "AsssTab"
        AsssTab.Size = New System.Drawing.Size(892, 527)
        AsssTab.TabIndex = 4
        AsssTab.Text = "Assignments"
        AsssTab.ToolTipText = "List Assignments"
        AsssTab.UseVisualStyleBackColor = True
        '
        'PlayersTab
        '
        PlayersTab.BackColor = System.Drawing.SystemColors.Window
        PlayersTab.ImageIndex = 2
        PlayersTab.Location = New System.Drawing.Point(4, 23)
        PlayersTab.Name = "PlayersTab"
        PlayersTab.Size = New System.Drawing.Size(892, 527)
        PlayersTab.TabIndex = 6
        PlayersTab.Text = "Players"
        PlayersTab.ToolTipText = "List Players"
        '
        'ilAllView
        '
        ilAllView.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        ilAllView.ImageSize = New System.Drawing.Size(16, 16)
        ilAllView.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmbLeague10
        '
        cmbLeague10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague10.Location = New System.Drawing.Point(231, 303)
        cmbLeague10.Name = "cmbLeague10"
        cmbLeague10.Size = New System.Drawing.Size(157, 21)
        cmbLeague10.TabIndex = 75
        ToolTip1.SetToolTip(cmbLeague10, "Select or Enter the League. ")
        '
        'cmbLeague9
        '
        cmbLeague9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague9.Location = New System.Drawing.Point(231, 277)
        cmbLeague9.Name = "cmbLeague9"
        cmbLeague9.Size = New System.Drawing.Size(157, 21)
        cmbLeague9.TabIndex = 74
        ToolTip1.SetToolTip(cmbLeague9, "Select or Enter the League. ")
        '
        'cmbLeague8
        '
        cmbLeague8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague8.Location = New System.Drawing.Point(231, 252)
        cmbLeague8.Name = "cmbLeague8"
        cmbLeague8.Size = New System.Drawing.Size(157, 21)
        cmbLeague8.TabIndex = 73
        ToolTip1.SetToolTip(cmbLeague8, "Select or Enter the League. ")
        '
        'cmbLeague7
        '
        cmbLeague7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague7.Location = New System.Drawing.Point(231, 226)
        cmbLeague7.Name = "cmbLeague7"
        cmbLeague7.Size = New System.Drawing.Size(157, 21)
        cmbLeague7.TabIndex = 72
        ToolTip1.SetToolTip(cmbLeague7, "Select or Enter the League. ")
        '
        'cmbLeague6
        '
        cmbLeague6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague6.Location = New System.Drawing.Point(231, 199)
        cmbLeague6.Name = "cmbLeague6"
        cmbLeague6.Size = New System.Drawing.Size(157, 21)
        cmbLeague6.TabIndex = 71
        ToolTip1.SetToolTip(cmbLeague6, "Select or Enter the League. ")
        '
        'cmbLeague5
        '
        cmbLeague5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague5.Location = New System.Drawing.Point(231, 173)
        cmbLeague5.Name = "cmbLeague5"
        cmbLeague5.Size = New System.Drawing.Size(157, 21)
        cmbLeague5.TabIndex = 70
        ToolTip1.SetToolTip(cmbLeague5, "Select or Enter the League. ")
        '
        'cmbLeague4
        '
        cmbLeague4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague4.Location = New System.Drawing.Point(231, 147)
        cmbLeague4.Name = "cmbLeague4"
        cmbLeague4.Size = New System.Drawing.Size(157, 21)
        cmbLeague4.TabIndex = 69
        ToolTip1.SetToolTip(cmbLeague4, "Select or Enter the League. ")
        '
        'cmbLeague3
        '
        cmbLeague3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague3.Location = New System.Drawing.Point(231, 121)
        cmbLeague3.Name = "cmbLeague3"
        cmbLeague3.Size = New System.Drawing.Size(157, 21)
        cmbLeague3.TabIndex = 68
        ToolTip1.SetToolTip(cmbLeague3, "Select or Enter the League. ")
        '
        'cmbLeague2
        '
        cmbLeague2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague2.Location = New System.Drawing.Point(231, 95)
        cmbLeague2.Name = "cmbLeague2"
        cmbLeague2.Size = New System.Drawing.Size(157, 21)
        cmbLeague2.TabIndex = 67
        ToolTip1.SetToolTip(cmbLeague2, "Select or Enter the League. ")
        '
        'cmbLeague1
        '
        cmbLeague1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbLeague1.Location = New System.Drawing.Point(231, 69)
        cmbLeague1.Name = "cmbLeague1"
        cmbLeague1.Size = New System.Drawing.Size(157, 21)
        cmbLeague1.TabIndex = 66
        ToolTip1.SetToolTip(cmbLeague1, "Select or Enter the League. ")
        '
        'formQuickAdd
        '
        AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        ClientSize = New System.Drawing.Size(1071, 599)
        Controls.Add(TC)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        HelpButton = True
        HP.SetHelpKeyword(Me, "Overview")
        HP.SetHelpNavigator(Me, HelpNavigator.TableOfContents)
        HP.SetHelpString(Me, "Overview")
        MaximizeBox = False
        Name = "formQuickAdd"
        HP.SetShowHelp(Me, True)
        ShowInTaskbar = False
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "Quick Add Form"
        TC.ResumeLayout(False)
        RefsTab.ResumeLayout(False)
        gbAddRefs.ResumeLayout(False)
        gbAddRefs.PerformLayout()
        GrpBtnRefs.ResumeLayout(False)
        SchClubTab.ResumeLayout(False)
        grpBtnSchClub.ResumeLayout(False)
        gbAddOrgs.ResumeLayout(False)
        gbAddOrgs.PerformLayout()
        LeaguesTab.ResumeLayout(False)
        grpBtnLeagues.ResumeLayout(False)
        gbAddLeagues.ResumeLayout(False)
        gbAddLeagues.PerformLayout()
        TeamsTab.ResumeLayout(False)
        grpBtnTeams.ResumeLayout(False)
        gbAddTeams.ResumeLayout(False)
        gbAddTeams.PerformLayout()
        SitesTab.ResumeLayout(False)
        grpBtnSites.ResumeLayout(False)
        gbAddSites.ResumeLayout(False)
        gbAddSites.PerformLayout()
        GamesTab.ResumeLayout(False)
        gbAddGames.ResumeLayout(False)
        gbAddGames.PerformLayout()
        GroupBox1.ResumeLayout(False)
        grpBtnGames.ResumeLayout(False)
        ResumeLayout(False)


    End Sub

End Class
