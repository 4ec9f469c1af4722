Partial Class formAllList
    Inherits System.Windows.Forms.Form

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
End Class
