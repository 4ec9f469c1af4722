Partial Class formQuickAdd
    Inherits System.Windows.Forms.Form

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
End Class
