Partial Class formAllList

    Inherits System.Windows.Forms.Form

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
End Class
