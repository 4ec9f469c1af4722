' Runs a quick-add window with one tab per kind of record: Refs, the organisation type named in
' DBPrefs, Leagues, Teams, Sites and Games. Each tab has ten numbered rows backed by slot arrays
' (Refs, Orgs, Leagues, Teams, Sites, Games) indexed from 1. For each kind, a Setup…Page method
' copies slot objects into the row controls, and a …StorePage method copies the controls back into
' the slots. The Add or Save click runs the store step first, then walks the slots. It skips blank
' rows, reports rows that ExistsInDBText already finds, counts successful AddtoDB calls, and
' refreshes frmAll2 on the matching tab. Closing only hides the form unless gClosing is set, so
' the instance and its slots stay alive between uses.
Imports System.ComponentModel
Imports System.Convert
Partial Public Class formQuickAdd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resize can fire before Load has finished. ILoaded stays 0 until the end of AllList_Load, so
    ''' Setup only reruns here once the form is fully loaded.
    ''' </summary>
    Private Sub AllList_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If ILoaded = 1 Then
            Setup()
        End If
    End Sub

    ''' <summary>
    ''' Lays the form out first, then opens the tab that matches the tab currently selected in
    ''' frmAll2, compared by lowercased name.
    ''' </summary>
    Private Sub AllList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Setup()
        HP.HelpNamespace = clsGlobals.HelpFile

        ' The name of frmAll2's selected tab, lowercased so the Select Case below matches
        ' regardless of the designer's casing.
        Dim TT As String = clsGlobals.frmAll2.TC.SelectedTab.Name.ToLower()
        ' With one reference item or fewer in XRefs, the Refs tab is forced whatever frmAll2
        ' shows. For example, a count of 1 with "teamstab" selected still opens index 0.
        If clsGlobals.XRefs.oItems.Count <= 1 Then
            TT = "refstab"
        End If
        ' The names map to tab indexes 0 to 5, and games and assignments share index 5. A tab name
        ' not listed leaves TC on whatever index it already had.
        Select Case TT
            Case "refstab"
                Me.TC.SelectedIndex = 0
            Case "schclubtab"
                Me.TC.SelectedIndex = 1
            Case "leaguestab"
                Me.TC.SelectedIndex = 2
            Case "teamstab"
                Me.TC.SelectedIndex = 3
            Case "sitestab"
                Me.TC.SelectedIndex = 4
            Case "gamestab", "assstab"
                Me.TC.SelectedIndex = 5
        End Select
        ' Setting the flag last keeps the Resize handler from calling Setup again while Load is
        ' still running.
        ILoaded = 1
    End Sub


    ''' <summary>
    ''' Sizes TC to the form and centres the button groups and add-groups inside TC's display
    ''' rectangle. It also applies colours, hides and disposes two tabs, recreates every slot object
    ''' from 1 to NSlots, and applies the organisation wording from DBPrefs. Because it runs again
    ''' on each resize after load, the slot objects are replaced each time, but the text in the
    ''' controls is not. The save handlers read the controls through the store methods, so typed
    ''' entries survive a resize.
    ''' </summary>
    Public Sub Setup()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        TC.Width = Me.Width
        TC.Height = Me.ClientSize.Height
        ' IWidth and IHeight hold the usable area inside the tab pages, and PosCenter and the
        ' lines below measure against them.
        IWidth = Me.TC.DisplayRectangle.Width
        IHeight = Me.TC.DisplayRectangle.Height
        ' Integer division centres each button group horizontally. For example, an IWidth of 600
        ' and a width of 201 gives (600 - 201) \ 2 = 199.
        Me.GrpBtnRefs.Left = (Me.IWidth - Me.GrpBtnRefs.Width) \ 2
        Me.grpBtnSchClub.Left = (Me.IWidth - Me.grpBtnSchClub.Width) \ 2
        Me.grpBtnLeagues.Left = (Me.IWidth - Me.grpBtnLeagues.Width) \ 2
        Me.grpBtnTeams.Left = (Me.IWidth - Me.grpBtnTeams.Width) \ 2
        Me.grpBtnSites.Left = (Me.IWidth - Me.grpBtnSites.Width) \ 2
        Me.grpBtnGames.Left = (Me.IWidth - Me.grpBtnGames.Width) \ 2
        ' Places each button group's bottom edge 25 pixels above the bottom of the display area.
        ' For example, an IHeight of 400 and a group height of 50 gives Top = 400 - 75 = 325.
        Me.GrpBtnRefs.Top = Me.IHeight - (Me.GrpBtnRefs.Height + 25)
        Me.grpBtnSchClub.Top = Me.IHeight - (Me.grpBtnSchClub.Height + 25)
        Me.grpBtnLeagues.Top = Me.IHeight - (Me.grpBtnLeagues.Height + 25)
        Me.grpBtnTeams.Top = Me.IHeight - (Me.grpBtnTeams.Height + 25)
        Me.grpBtnSites.Top = Me.IHeight - (Me.grpBtnSites.Height + 25)
        Me.grpBtnGames.Top = Me.IHeight - (Me.grpBtnGames.Height + 25)
        PosCenter(gbAddRefs)
        PosCenter(gbAddOrgs)
        PosCenter(gbAddLeagues)
        PosCenter(gbAddTeams)
        PosCenter(gbAddSites)
        PosCenter(gbAddGames)
        SetGridColors()
        Me.AsssTab.Visible = False
        Me.PlayersTab.Visible = False
        Me.AsssTab.Dispose()
        Me.PlayersTab.Dispose()
        ' Each slot from 1 to NSlots gets a fresh empty object, so the Setup…Page methods and
        ' store methods can read and write its properties without a null check.
        For i = 1 To NSlots
            Refs(i) = New clsRef()
            Orgs(i) = New clsSchClub()
            Leagues(i) = New clsLeague()
            Teams(i) = New clsTeam()
            Sites(i) = New clsSite()
            Games(i) = New clsGame()
        Next
        ' The second tab and the organisation labels take their wording from DBPrefs rather than
        ' fixed text.
        Me.TC.TabPages.Item(1).Text = clsGlobals.DBPrefs.strOrgTypes
        Me.gbAddOrgs.Text = "Add " + clsGlobals.DBPrefs.strOrgTypes
        Me.Label30.Text = clsGlobals.DBPrefs.strOrgType
        Me.Label43.Text = clsGlobals.DBPrefs.strOrgType
        Me.Label56.Text = clsGlobals.DBPrefs.strOrgType

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Picks the colour set for one tab. A DBPrefs.IGridColor of 0 gives every tab the blue scheme,
    ''' and 1 gives every tab the grey scheme. Any other value uses the per-tab colours passed in;
    ''' with a value of 2, for example, the Teams tab gets LightPink.
    ''' </summary>
    Public Sub SetGridColor(tab As TabPage, grpBtn As GroupBox, gbAdd As GroupBox, CLight As Color, CDark As Color, CMed As Color)
        If clsGlobals.DBPrefs.IGridColor = 0 Then
            SetGridColor2(tab, grpBtn, gbAdd, Color.LightBlue, Color.Blue, Color.RoyalBlue)
        ElseIf clsGlobals.DBPrefs.IGridColor = 1 Then
            SetGridColor2(tab, grpBtn, gbAdd, Color.Gainsboro, Color.Black, Color.Silver)
        Else
            SetGridColor2(tab, grpBtn, gbAdd, CLight, CDark, CMed)
        End If
    End Sub

    ''' <summary>
    ''' Only CLight is applied, to the tab page and its button group. Any exception from setting the
    ''' colours is caught and ignored, so a colour failure does not stop Setup.
    ''' </summary>
    Public Sub SetGridColor2(tab As TabPage, grpBtn As GroupBox, gbAdd As GroupBox, CLight As Color, CDark As Color, CMed As Color)
        Try
            tab.BackColor = (CLight)
            grpBtn.BackColor = CLight
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Supplies each tab's own light, dark and medium colours. These are used only when IGridColor
    ''' is neither 0 nor 1.
    ''' </summary>
    Public Sub SetGridColors()
        SetGridColor(RefsTab, GrpBtnRefs, gbAddRefs, Color.LightYellow, Color.SaddleBrown, Color.Tan)
        SetGridColor(SchClubTab, grpBtnSchClub, gbAddOrgs, Color.LightGreen, Color.Green, Color.MediumSeaGreen)
        SetGridColor(LeaguesTab, grpBtnLeagues, gbAddLeagues, Color.Gainsboro, Color.Black, Color.Silver)
        SetGridColor(TeamsTab, grpBtnTeams, gbAddTeams, Color.LightPink, Color.Red, Color.Tomato)
        SetGridColor(SitesTab, grpBtnSites, gbAddSites, Color.BlanchedAlmond, Color.Brown, Color.Tan)
        SetGridColor(GamesTab, grpBtnGames, gbAddGames, Color.LightBlue, Color.Blue, Color.CornflowerBlue)
    End Sub

    ''' <summary>
    ''' Centres a group box in the display area. Here "/" is floating division and the result is
    ''' rounded when assigned to the Integer position, so (600 - 201) / 2 = 199.5 becomes 200, while
    ''' the "\" used in Setup gives 199.
    ''' </summary>
    Public Sub PosCenter(gb As GroupBox)
        gb.Top = (Me.IHeight - gb.Height) / 2
        gb.Left = (Me.IWidth - gb.Width) / 2
    End Sub

    ''' <summary>
    ''' Closing is turned into hiding. Unless gClosing is set, the close is cancelled, so the same
    ''' form instance keeps its slot arrays and control contents for the next time it is shown.
    ''' </summary>
    Private Sub AllList_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Me.Hide()
        If Not gClosing Then
            e.Cancel = True
        End If
    End Sub

#Region "RefsQuick"

    ''' <summary>
    ''' Fills any empty slots first, then copies slots 1 to 10 into the ten rows. Offset is 0, so
    ''' row n always shows slot n.
    ''' </summary>
    Public Sub SetupRefPage()
        Dim IAdd As Integer
        Dim Offset As Integer = 0
        For i = 1 To NSlots
            If Refs(i) Is Nothing Then Refs(i) = New clsRef()
        Next
        IAdd = Offset + 1
        QRefSetup(IAdd, lblNumber1, txtFirstName1, txtLastName1, txtEmail1)
        IAdd = Offset + 2
        QRefSetup(IAdd, lblNumber2, txtFirstName2, txtLastName2, txtEmail2)
        IAdd = Offset + 3
        QRefSetup(IAdd, lblNumber3, txtFirstName3, txtLastName3, txtEmail3)
        IAdd = Offset + 4
        QRefSetup(IAdd, lblNumber4, txtFirstName4, txtLastName4, txtEmail4)
        IAdd = Offset + 5
        QRefSetup(IAdd, lblNumber5, txtFirstName5, txtLastName5, txtEmail5)
        IAdd = Offset + 6
        QRefSetup(IAdd, lblNumber6, txtFirstName6, txtLastName6, txtEmail6)
        IAdd = Offset + 7
        QRefSetup(IAdd, lblNumber7, txtFirstName7, txtLastName7, txtEmail7)
        IAdd = Offset + 8
        QRefSetup(IAdd, lblNumber8, txtFirstName8, txtLastName8, txtEmail8)
        IAdd = Offset + 9
        QRefSetup(IAdd, lblNumber9, txtFirstName9, txtLastName9, txtEmail9)
        IAdd = Offset + 10
        QRefSetup(IAdd, lblNumber10, txtFirstName10, txtLastName10, txtEmail10)
    End Sub

    ''' <summary>
    ''' Writes the slot number into the row label and copies the first name, last name and email
    ''' from Refs(I) into the row's text boxes. R is left pointing at that slot afterwards.
    ''' </summary>
    Sub QRefSetup(I As Integer, lbl As Label, tfn As TextBox, tln As TextBox, tem As TextBox)
        lbl.Text = I.ToString
        R = Refs(I)
        tfn.Text = R.Firstname
        tln.Text = R.Lastname
        tem.Text = R.Email

    End Sub

    ''' <summary>
    ''' Stores the ten rows into their slots, then checks slots 1 to NSlots. A slot counts as an
    ''' entry if its first name or last name is non-empty. For example, if rows 1 to 3 are filled
    ''' and row 2 already exists, the message reports 2 Refs added.
    ''' </summary>
    Private Sub btnRefsSave_Click(sender As Object, e As EventArgs) Handles btnRefsSave.Click
        RefStorePage()
        Dim ItemsAdded As Integer
        For i = 1 To NSlots
            R = Refs(i)
            If R IsNot Nothing AndAlso (R.Firstname.Length > 0 Or R.Lastname.Length > 0) Then
                ' Duplicates are matched on the text "Lastname, Firstname", so entering "Lee" and
                ' "Ann" checks "Lee, Ann".
                If R.ExistsInDBText(R.Lastname + ", " + R.Firstname, False) Then
                    MessageBox.Show(R.Lastname + ", " + R.Firstname + " is already in the database.")
                Else
                    ' Only a True result from AddtoDB increases the count, so a failed insert is
                    ' neither counted nor reported separately.
                    If R.AddtoDB(False, True) Then ItemsAdded += 1
                End If
            End If
        Next
        ' Switches frmAll2 to its first tab and refreshes it, then shows this form again before
        ' the summary message appears.
        frmAll2.TC.SelectTab(0)
        clsGlobals.frmMain.RefreshFrmAll2(False)
        Me.Show()
        MessageBox.Show(ItemsAdded.ToString + " Refs added to database.")
    End Sub

    ''' <summary>
    ''' Copies the ten Refs rows into slots 1 to 10. This must run before the save loop, because
    ''' that loop reads the slot objects, not the controls.
    ''' </summary>
    Sub RefStorePage()
        Dim ipage, Offset, IAdd As Integer
        ipage = 1
        Offset = 0
        IAdd = Offset + 1
        QAddRef(IAdd, txtFirstName1, txtLastName1, txtEmail1)
        IAdd = Offset + 2
        QAddRef(IAdd, txtFirstName2, txtLastName2, txtEmail2)
        IAdd = Offset + 3
        QAddRef(IAdd, txtFirstName3, txtLastName3, txtEmail3)
        IAdd = Offset + 4
        QAddRef(IAdd, txtFirstName4, txtLastName4, txtEmail4)
        IAdd = Offset + 5
        QAddRef(IAdd, txtFirstName5, txtLastName5, txtEmail5)
        IAdd = Offset + 6
        QAddRef(IAdd, txtFirstName6, txtLastName6, txtEmail6)
        IAdd = Offset + 7
        QAddRef(IAdd, txtFirstName7, txtLastName7, txtEmail7)
        IAdd = Offset + 8
        QAddRef(IAdd, txtFirstName8, txtLastName8, txtEmail8)
        IAdd = Offset + 9
        QAddRef(IAdd, txtFirstName9, txtLastName9, txtEmail9)
        IAdd = Offset + 10
        QAddRef(IAdd, txtFirstName10, txtLastName10, txtEmail10)
    End Sub

    ''' <summary>
    ''' Overwrites the slot's names and email with the row's text and marks it active with "Y".
    ''' Blank rows are marked too, but the save loop skips them because both names are empty.
    ''' </summary>
    Sub QAddRef(N As Integer, tfn As TextBox, tln As TextBox, tem As TextBox)
        Dim ix As Integer
        ix = N
        R = Refs(ix)
        R.Firstname = tfn.Text
        R.Lastname = tln.Text
        R.Email = tem.Text
        R.ActiveFlag = "Y"
    End Sub

    ''' <summary>
    ''' A single handler serves every tab's Close button. Close raises AllList_Closing, which hides
    ''' the form rather than destroying it.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles _
    btnRefsClose.Click, btnOrgsClose.Click, btnTeamsClose.Click, _
    btnSitesClose.Click, btnGamesClose.Click, btnLeaguesClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After a Yes answer, replaces the Refs array with a new one, fills slots 1 to NSlots with
    ''' empty objects, and redraws the rows so every text box is emptied.
    ''' </summary>
    Private Sub btnRefsClear_Click(sender As Object, e As EventArgs) Handles btnRefsClear.Click
        Dim response As DialogResult
        response = MessageBox.Show("Clear all displayed Refs?", "", MessageBoxButtons.YesNo)
        If response = DialogResult.Yes Then
            ReDim Refs(NSlots)
            For i = 1 To NSlots
                Refs(i) = New clsRef()
            Next
            SetupRefPage()
        End If
    End Sub
#End Region

#Region "Orgs"
    ''' <summary>
    ''' Works like SetupRefPage, but each row has only a name box, copied from Orgs(n).Name.
    ''' </summary>
    Public Sub SetupOrgPage()
        Dim IAdd As Integer
        Dim Offset As Integer = 0
        For i = 1 To NSlots
            If Orgs(i) Is Nothing Then Orgs(i) = New clsSchClub()
        Next
        IAdd = Offset + 1
        QOrgSetup(IAdd, lblNumber1, txtOrgName1)
        IAdd = Offset + 2
        QOrgSetup(IAdd, lblNumber2, txtOrgName2)
        IAdd = Offset + 3
        QOrgSetup(IAdd, lblNumber3, txtOrgName3)
        IAdd = Offset + 4
        QOrgSetup(IAdd, lblNumber4, txtOrgName4)
        IAdd = Offset + 5
        QOrgSetup(IAdd, lblNumber5, txtOrgName5)
        IAdd = Offset + 6
        QOrgSetup(IAdd, lblNumber6, txtOrgName6)
        IAdd = Offset + 7
        QOrgSetup(IAdd, lblNumber7, txtOrgName7)
        IAdd = Offset + 8
        QOrgSetup(IAdd, lblNumber8, txtOrgName8)
        IAdd = Offset + 9
        QOrgSetup(IAdd, lblNumber9, txtOrgName9)
        IAdd = Offset + 10
        QOrgSetup(IAdd, lblNumber10, txtOrgName10)
    End Sub

    ''' <summary>
    ''' Writes the slot number into the row label and copies the organisation name from Orgs(I) into
    ''' the row's text box.
    ''' </summary>
    Sub QOrgSetup(I As Integer, lbl As Label, tfn As TextBox)
        lbl.Text = I.ToString
        S = Orgs(I)
        tfn.Text = S.Name
    End Sub

    ''' <summary>
    ''' Follows the same store-then-add sequence as the Refs save, keyed on a non-empty Name. It
    ''' also sets blnSchClubsChanged before refreshing frmAll2 on its second tab.
    ''' </summary>
    Private Sub btnOrgsAdd_Click(sender As Object, e As EventArgs) Handles btnOrgsAdd.Click
        OrgStorePage()
        Dim ItemsAdded As Integer
        For i = 1 To NSlots
            S = Orgs(i)
            If S IsNot Nothing AndAlso S.Name.Length > 0 Then
                If S.ExistsInDBText(S.Name, False) Then
                    MessageBox.Show(S.Name + " is already in the database.")
                Else
                    If S.AddtoDB(False, True) Then ItemsAdded += 1
                End If
            End If
        Next
        blnSchClubsChanged = True
        frmAll2.TC.SelectTab(1)
        clsGlobals.frmMain.RefreshFrmAll2(False)
        Me.Show()
        MessageBox.Show(ItemsAdded.ToString + " " + clsGlobals.DBPrefs.strOrgTypes + " added to database.")
    End Sub

    ''' <summary>
    ''' Copies the ten organisation name boxes into Orgs slots 1 to 10.
    ''' </summary>
    Sub OrgStorePage()
        Dim ipage, Offset, IAdd As Integer
        ipage = 1
        Offset = 0
        IAdd = Offset + 1
        QAddOrg(IAdd, txtOrgName1)
        IAdd = Offset + 2
        QAddOrg(IAdd, txtOrgName2)
        IAdd = Offset + 3
        QAddOrg(IAdd, txtOrgName3)
        IAdd = Offset + 4
        QAddOrg(IAdd, txtOrgName4)
        IAdd = Offset + 5
        QAddOrg(IAdd, txtOrgName5)
        IAdd = Offset + 6
        QAddOrg(IAdd, txtOrgName6)
        IAdd = Offset + 7
        QAddOrg(IAdd, txtOrgName7)
        IAdd = Offset + 8
        QAddOrg(IAdd, txtOrgName8)
        IAdd = Offset + 9
        QAddOrg(IAdd, txtOrgName9)
        IAdd = Offset + 10
        QAddOrg(IAdd, txtOrgName10)
    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVisitor3.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Overwrites the slot's Name with the row's text, so clearing a box empties the slot and the
    ''' add loop skips it.
    ''' </summary>
    Sub QAddOrg(N As Integer, tfn As TextBox)
        Dim ix As Integer
        ix = N
        S = Orgs(ix)
        S.Name = tfn.Text
    End Sub

    ''' <summary>
    ''' Unlike the Refs clear, this keeps the existing array and replaces each slot from 1 to
    ''' NSlots. The rows end up blank either way.
    ''' </summary>
    Private Sub btnOrgsClear_Click(sender As Object, e As EventArgs) Handles btnOrgsClear.Click
        Dim response As DialogResult
        response = MessageBox.Show("Clear all displayed " + clsGlobals.DBPrefs.strOrgTypes + "?", "", MessageBoxButtons.YesNo)
        If response = DialogResult.Yes Then
            For i = 1 To NSlots
                Orgs(i) = New clsSchClub()
            Next
            SetupOrgPage()
        End If
    End Sub
#End Region

#Region "Leagues"
    ''' <summary>
    ''' Copies League from slots 1 to 10 into the ten league combo boxes, after filling any empty
    ''' slots.
    ''' </summary>
    Public Sub SetupLeaguePage()
        Dim IAdd As Integer
        Dim Offset As Integer = 0
        For i = 1 To NSlots
            If Leagues(i) Is Nothing Then Leagues(i) = New clsLeague()
        Next
        IAdd = Offset + 1
        QLeagueSetup(IAdd, lblNumber1, cmbLeague1)
        IAdd = Offset + 2
        QLeagueSetup(IAdd, lblNumber2, cmbLeague2)
        IAdd = Offset + 3
        QLeagueSetup(IAdd, lblNumber3, cmbLeague3)
        IAdd = Offset + 4
        QLeagueSetup(IAdd, lblNumber4, cmbLeague4)
        IAdd = Offset + 5
        QLeagueSetup(IAdd, lblNumber5, cmbLeague5)
        IAdd = Offset + 6
        QLeagueSetup(IAdd, lblNumber6, cmbLeague6)
        IAdd = Offset + 7
        QLeagueSetup(IAdd, lblNumber7, cmbLeague7)
        IAdd = Offset + 8
        QLeagueSetup(IAdd, lblNumber8, cmbLeague8)
        IAdd = Offset + 9
        QLeagueSetup(IAdd, lblNumber9, cmbLeague9)
        IAdd = Offset + 10
        QLeagueSetup(IAdd, lblNumber10, cmbLeague10)

    End Sub

    ''' <summary>
    ''' Writes the slot number into the row label and sets the combo box's Text from
    ''' Leagues(I).League.
    ''' </summary>
    Sub QLeagueSetup(I As Integer, lbl As Label, cmbTT As ComboBox)
        lbl.Text = I.ToString
        L = Leagues(I)
        cmbTT.Text = L.League
    End Sub

    ''' <summary>
    ''' Follows the same store-then-add sequence, keyed on a non-empty League text. It sets
    ''' blnLeaguesChanged and refreshes frmAll2 on its third tab.
    ''' </summary>
    Private Sub btnLeaguesAdd_Click(sender As Object, e As EventArgs) Handles btnLeaguesAdd.Click
        LeagueStorePage()
        Dim ItemsAdded As Integer
        For i = 1 To NSlots
            L = Leagues(i)
            If L IsNot Nothing AndAlso L.League.Length > 0 Then
                If L.ExistsInDBText(L.League, False) Then
                    MessageBox.Show(L.League + " is already in the database.")
                Else
                    If L.AddtoDB(False, True) Then ItemsAdded += 1
                End If
            End If
        Next
        blnLeaguesChanged = True
        frmAll2.TC.SelectTab(2)
        clsGlobals.frmMain.RefreshFrmAll2(False)
        Me.Show()
        MessageBox.Show(ItemsAdded.ToString + " Leagues added to database.")
    End Sub

    ''' <summary>
    ''' Copies the combo boxes' Text into Leagues slots 1 to 10. Text is used so that a typed league
    ''' name is saved even if it is not one of the list items.
    ''' </summary>
    Sub LeagueStorePage()
        Dim ipage, Offset, IAdd As Integer
        ipage = 1
        Offset = 0
        IAdd = Offset + 1
        QAddLeague(IAdd, cmbLeague1)
        IAdd = Offset + 2
        QAddLeague(IAdd, cmbLeague2)
        IAdd = Offset + 3
        QAddLeague(IAdd, cmbLeague3)
        IAdd = Offset + 4
        QAddLeague(IAdd, cmbLeague4)
        IAdd = Offset + 5
        QAddLeague(IAdd, cmbLeague5)
        IAdd = Offset + 6
        QAddLeague(IAdd, cmbLeague6)
        IAdd = Offset + 7
        QAddLeague(IAdd, cmbLeague7)
        IAdd = Offset + 8
        QAddLeague(IAdd, cmbLeague8)
        IAdd = Offset + 9
        QAddLeague(IAdd, cmbLeague9)
        IAdd = Offset + 10
        QAddLeague(IAdd, cmbLeague10)

    End Sub

    ''' <summary>
    ''' Overwrites the slot's League with the combo box text, including an empty value for a blank
    ''' row.
    ''' </summary>
    Sub QAddLeague(N As Integer, cmbTT As ComboBox)
        Dim ix As Integer
        ix = N
        L = Leagues(ix)
        L.League = cmbTT.Text

    End Sub

    Private Sub btnLeaguesClear_Click(sender As Object, e As EventArgs) Handles btnLeaguesClear.Click
        Dim response As DialogResult
        response = MessageBox.Show("Clear all displayed Leagues?", "", MessageBoxButtons.YesNo)
        If response = DialogResult.Yes Then
            For i = 1 To NSlots
                Leagues(i) = New clsLeague()
            Next
            SetupLeaguePage()
        End If
    End Sub
#End Region

#Region "Teams"
    ''' <summary>
    ''' Copies slots 1 to 10 into the league combo box and nickname box of each Teams row, after
    ''' filling any empty slots.
    ''' </summary>
    Public Sub SetupTeamPage()
        Dim IAdd As Integer
        Dim Offset As Integer = 0
        For i = 1 To NSlots
            If Teams(i) Is Nothing Then Teams(i) = New clsTeam()
        Next
        IAdd = Offset + 1
        QTeamSetup(IAdd, lblNumber1, cmbTeamType1, txtNN1)
        IAdd = Offset + 2
        QTeamSetup(IAdd, lblNumber2, cmbTeamType2, txtNN2)
        IAdd = Offset + 3
        QTeamSetup(IAdd, lblNumber3, cmbTeamType3, txtNN3)
        IAdd = Offset + 4
        QTeamSetup(IAdd, lblNumber4, cmbTeamType4, txtNN4)
        IAdd = Offset + 5
        QTeamSetup(IAdd, lblNumber5, cmbTeamType5, txtNN5)
        IAdd = Offset + 6
        QTeamSetup(IAdd, lblNumber6, cmbTeamType6, txtNN6)
        IAdd = Offset + 7
        QTeamSetup(IAdd, lblNumber7, cmbTeamType7, txtNN7)
        IAdd = Offset + 8
        QTeamSetup(IAdd, lblNumber8, cmbTeamType8, txtNN8)
        IAdd = Offset + 9
        QTeamSetup(IAdd, lblNumber9, cmbTeamType9, txtNN9)
        IAdd = Offset + 10
        QTeamSetup(IAdd, lblNumber10, cmbTeamType10, txtNN10)
    End Sub

    ''' <summary>
    ''' All rows share one cmbSchClub. Each call overwrites its text, so after SetupTeamPage it
    ''' shows slot 10's SchClubName.
    ''' </summary>
    Sub QTeamSetup(I As Integer, lbl As Label, cmbTT As ComboBox, txtNN As TextBox)
        lbl.Text = I.ToString
        T = Teams(I)
        cmbSchClub.Text = T.SchClubName
        cmbTT.Text = T.League
        txtNN.Text = T.NickName
    End Sub


    ''' <summary>
    ''' Stores the rows, then adds one team per non-blank row for the organisation chosen in
    ''' cmbSchClub. If "All" is chosen, it adds one per row for every organisation in the list.
    ''' League names typed in the rows that XLeagues does not yet know are first created with the
    ''' default fees.
    ''' </summary>
    Private Sub btnTeamsSave_Click(sender As Object, e As EventArgs) Handles btnTeamSave.Click
        TeamStorePage()
        ' Looks up the chosen organisation into S. The single-organisation branch further down
        ' relies on the S set here.
        XSchClubs.FindItemWithText(cmbSchClub.Text, S)

        If (cmbSchClub.Text = "All") Then

            Dim response As DialogResult
            ' Choosing "All" can multiply the inserts. For example, two filled rows and three
            ' organisations in the list make up to six teams, so the user is asked to confirm and
            ' No abandons the save.
            response = MessageBox.Show("Add a Team with the selected Leagues and NickNames for every existing " + clsGlobals.DBPrefs.strOrgType + "?", "Add Teams for every " + clsGlobals.DBPrefs.strOrgType + "?", MessageBoxButtons.YesNo)
            If response = DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim ItemsAdded, LeaguesAdded, J As Integer
        Dim Temp As clsTeam

        For i = 1 To NSlots
            T = Teams(i)
            ' A row is used if it has a league or a nickname. A row with only a nickname skips the
            ' league creation below.
            If T IsNot Nothing And (T.League.Length > 0 Or T.NickName.Length > 0) Then
                If T.League.Length > 0 AndAlso Not XLeagues.FindItemWithText(T.League, L) Then
                    L = New clsLeague
                    L.League = T.League
                    ' New leagues get Ref1Fee from DefHRFee and Ref2Fee from DefRefFee.
                    L.Ref1Fee = DBPrefs.DefHRFee
                    L.Ref2Fee = DBPrefs.DefRefFee
                    If L.AddtoDB(False, True) Then
                        LeaguesAdded += 1
                        ' Adding the new league to XLeagues means a later row with the same league
                        ' name finds it, so the league is created only once. initLeagues then
                        ' reloads frmAll2's league list.
                        XLeagues.oAdd(L)
                        blnLeaguesChanged = True
                        frmAll2.initLeagues()
                    End If
                End If
                If cmbSchClub.Text = "All" Then
                    For J = 1 To cmbSchClub.Items.Count - 1 ' (0) outside loop
                        ' Re-points S at each listed organisation in turn, and each gets its own
                        ' new clsTeam copying the row's league and nickname.
                        XSchClubs.FindItemWithText(cmbSchClub.Items(J).ToString, S)

                        Temp = New clsTeam
                        Temp.League = T.League
                        Temp.NickName = T.NickName
                        Temp.SchClubID = S.ID
                        Temp.SchClubName = S.Name
                        ' Only an organisation with a positive ID gets a team, and duplicates are
                        ' matched on the team's TextA.
                        If S.ID > 0 Then
                            If Temp.ExistsInDBText(Temp.TextA, False) Then
                                MessageBox.Show(Temp.TextA + " is already in the database.")
                            Else
                                If Temp.AddtoDB(False, True) Then ItemsAdded += 1
                            End If
                        End If
                    Next
                Else
                    ' In the single-organisation branch, the row's own slot object is saved, and
                    ' it is saved only when the S found at the start has a positive ID.
                    If S.ID > 0 Then
                        If T.ExistsInDBText(T.TextA, False) Then
                            MessageBox.Show(T.TextA + " is already in the database.")
                        Else
                            If T.AddtoDB(False, True) Then ItemsAdded += 1
                        End If
                    End If

                End If
            End If
        Next
        frmAll2.TC.SelectTab(3)
        clsGlobals.frmMain.RefreshFrmAll2(False)
        Me.Show()
        ' Reports the teams and the leagues created during this save on separate lines.
        MessageBox.Show(ItemsAdded.ToString + " Teams added to database." + vbCrLf + LeaguesAdded.ToString + " Leagues added to database.")
    End Sub

    ''' <summary>
    ''' Passes each row's combo text and nickname text into slots 1 to 10.
    ''' </summary>
    Sub TeamStorePage()
        Dim ipage, Offset, IAdd As Integer
        ipage = 1
        Offset = 0
        IAdd = Offset + 1
        QAddTeam(IAdd, cmbTeamType1.Text, txtNN1.Text)
        IAdd = Offset + 2
        QAddTeam(IAdd, cmbTeamType2.Text, txtNN2.Text)
        IAdd = Offset + 3
        QAddTeam(IAdd, cmbTeamType3.Text, txtNN3.Text)
        IAdd = Offset + 4
        QAddTeam(IAdd, cmbTeamType4.Text, txtNN4.Text)
        IAdd = Offset + 5
        QAddTeam(IAdd, cmbTeamType5.Text, txtNN5.Text)
        IAdd = Offset + 6
        QAddTeam(IAdd, cmbTeamType6.Text, txtNN6.Text)
        IAdd = Offset + 7
        QAddTeam(IAdd, cmbTeamType7.Text, txtNN7.Text)
        IAdd = Offset + 8
        QAddTeam(IAdd, cmbTeamType8.Text, txtNN8.Text)
        IAdd = Offset + 9
        QAddTeam(IAdd, cmbTeamType9.Text, txtNN9.Text)
        IAdd = Offset + 10
        QAddTeam(IAdd, cmbTeamType10.Text, txtNN10.Text)
    End Sub

    ''' <summary>
    ''' Each call looks up cmbSchClub again and stamps the slot with that organisation's ID and the
    ''' combo text. Every stored row therefore carries the organisation selected at save time, not
    ''' the one it was shown with.
    ''' </summary>
    Sub QAddTeam(N As Integer, tt As String, NN As String)
        Dim ix As Integer
        ix = N
        T = Teams(ix)
        XSchClubs.FindItemWithText(cmbSchClub.Text, S)
        T.SchClubID = S.ID
        T.SchClubName = cmbSchClub.Text
        T.League = tt
        T.NickName = NN
    End Sub

#End Region

    ''' <summary>
    ''' Fills the ten first-name boxes with the numbers 1 to 10.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim I As Integer = 0
        Me.txtFirstName1.Text = (I + 1).ToString()
        Me.txtFirstName2.Text = (I + 2).ToString()
        Me.txtFirstName3.Text = (I + 3).ToString()
        Me.txtFirstName4.Text = (I + 4).ToString()
        Me.txtFirstName5.Text = (I + 5).ToString()
        Me.txtFirstName6.Text = (I + 6).ToString()
        Me.txtFirstName7.Text = (I + 7).ToString()
        Me.txtFirstName8.Text = (I + 8).ToString()
        Me.txtFirstName9.Text = (I + 9).ToString()
        Me.txtFirstName10.Text = (I + 10).ToString()
    End Sub

    ''' <summary>
    ''' Fills the ten organisation name boxes with the numbers 1 to 10.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim I As Integer = 0
        Me.txtOrgName1.Text = (I + 1).ToString()
        Me.txtOrgName2.Text = (I + 2).ToString()
        Me.txtOrgName3.Text = (I + 3).ToString()
        Me.txtOrgName4.Text = (I + 4).ToString()
        Me.txtOrgName5.Text = (I + 5).ToString()
        Me.txtOrgName6.Text = (I + 6).ToString()
        Me.txtOrgName7.Text = (I + 7).ToString()
        Me.txtOrgName8.Text = (I + 8).ToString()
        Me.txtOrgName9.Text = (I + 9).ToString()
        Me.txtOrgName10.Text = (I + 10).ToString()
    End Sub

    ''' <summary>
    ''' After a Yes answer, rebuilds the Teams array with empty slots and redraws the rows, which
    ''' also resets the shared organisation combo to the empty value held by slot 10.
    ''' </summary>
    Private Sub btnTeamClear_Click(sender As Object, e As EventArgs) Handles btnTeamClear.Click
        Dim response As DialogResult
        response = MessageBox.Show("Clear all displayed Teams?", "", MessageBoxButtons.YesNo)
        If response = DialogResult.Yes Then
            ReDim Teams(NSlots)
            For i = 1 To NSlots
                Teams(i) = New clsTeam()
            Next
            SetupTeamPage()
        End If
    End Sub

#Region "Sites"
    ''' <summary>
    ''' Copies slots 1 to 10 into the ten site name boxes, after filling any empty slots.
    ''' </summary>
    Public Sub SetupSitePage()
        Dim IAdd As Integer
        Dim Offset As Integer = 0
        For i = 1 To NSlots
            If Sites(i) Is Nothing Then Sites(i) = New clsSite()
        Next
        IAdd = Offset + 1
        QSiteSetup(IAdd, lblNumber1, txtSiteName1)
        IAdd = Offset + 2
        QSiteSetup(IAdd, lblNumber2, txtSiteName2)
        IAdd = Offset + 3
        QSiteSetup(IAdd, lblNumber3, txtSiteName3)
        IAdd = Offset + 4
        QSiteSetup(IAdd, lblNumber4, txtSiteName4)
        IAdd = Offset + 5
        QSiteSetup(IAdd, lblNumber5, txtSiteName5)
        IAdd = Offset + 6
        QSiteSetup(IAdd, lblNumber6, txtSiteName6)
        IAdd = Offset + 7
        QSiteSetup(IAdd, lblNumber7, txtSiteName7)
        IAdd = Offset + 8
        QSiteSetup(IAdd, lblNumber8, txtSiteName8)
        IAdd = Offset + 9
        QSiteSetup(IAdd, lblNumber9, txtSiteName9)
        IAdd = Offset + 10
        QSiteSetup(IAdd, lblNumber10, txtSiteName10)
    End Sub

    ''' <summary>
    ''' Like QTeamSetup, this sets one shared organisation combo box, cmbSitesSchClub, so after
    ''' SetupSitePage it shows slot 10's SchClubName.
    ''' </summary>
    Sub QSiteSetup(I As Integer, lbl As Label, tfn As TextBox)
        lbl.Text = I.ToString
        Si = Sites(I)
        cmbSitesSchClub.Text = Si.SchClubName
        tfn.Text = Si.GameSite
    End Sub
#End Region
End Class
