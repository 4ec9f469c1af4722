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
End Class
