Partial Class formAllList
    Inherits System.Windows.Forms.Form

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
End Class
