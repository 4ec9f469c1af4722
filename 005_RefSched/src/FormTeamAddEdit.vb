' Edits team records one at a time: the item combo lists the teams whose IDs appear in the main
' form's teams grid, and choosing one copies its fields into the form's controls. curItem holds
' the team shown, and ChgItem compares the controls against it. Moving to another team, opening
' the list or closing offers to save pending edits first. AskSave runs ChkSave's validation, then
' SaveItem, which writes through clsTeam, refreshes the main form's tables and rebuilds this
' form's list. List entry 0 is always the team keyed 0 in XTeams, which shows as an Add rather
' than a Save.
Imports GenSubs.GSubs

Public Class formTeamAddEdit
    Implements BaseItemAddEditForm
    ''' <summary>
    ''' Scratch team reused by most methods; loops and lookups overwrite it, so it never reliably
    ''' holds the team on screen.
    ''' </summary>
    Dim T As clsTeam
    ''' <summary>
    ''' Team currently shown; it is the baseline for ChgItem and the row CheckUniqueName excludes
    ''' from its search.
    ''' </summary>
    Dim curItem As clsTeam
    Dim S As clsSchClub
    ''' <summary>
    ''' Set by SaveItem when the school/club or league changed, so that the wider set of tables is
    ''' refreshed.
    ''' </summary>
    Dim bTextChanged As Boolean
    ''' <summary>
    ''' Passed to Sing to word the prompts and messages.
    ''' </summary>
    Dim MenuType As String = "Teams"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Position()
    End Sub

    Private Sub TeamAddEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Label shows the organization type from the preferences instead of a fixed word.
        Label1.Text = DBPrefs.strOrgType & ":"
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        AskSave(False)
    End Sub

    Private Sub cmbTeams_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        ' Any change of selection, whether from the user or from code, loads that team into the
        ' controls.
        LoadItem(cmbItems.SelectedItem)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()

    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub
    Private Sub TeamAddEdit_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        Position()

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub

    Private Sub TeamAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The form is hidden instead of closed so the same instance can be shown again; it only
        ' really closes while gClosing is set.
        Hide()
        If Not gClosing Then
            ' user clicked the Close menu on the form, ignore it.
            e.Cancel = True
        End If
    End Sub
    Private Sub TeamAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Offers to save only when something changed; the form hides whether or not the save
        ' succeeds.
        If ChgItem() Then
            AskSave(True)
        End If
        Hide()
    End Sub

    Private Sub cmbTeams_DropDown(sender As Object, e As EventArgs) Handles cmbItems.DropDown
        ' Asked before the list opens because picking another team reloads the controls at once
        ' and would drop unsaved edits.
        If ChgItem() Then
            AskSave(True)
        End If
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Teams")

    End Sub

    ''' <summary>
    ''' Runs every rule and adds each failure to Msg, so the user sees all problems together. Some
    ''' rules also correct the text in place, which means a second Save attempt can pass. Returns
    ''' True only when no rule fired.
    ''' </summary>
    Public Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean Implements BaseItemAddEditForm.ChkSave
        Dim T As clsTeam
        Dim Found As Boolean
        Dim Item As clsItem
        Dim Name As String
        Dim bRtn As Boolean
        Msg = ""
        bRtn = True
        ' The team name is typed in the league combo, so the quote and separator checks apply to
        ' its text.
        If cmbLeague.Text.Contains("'") Then
            Msg = Msg & "TeamNames cannot contain single quotes (')." & vbCrLf & "Single quote was removed." & vbCrLf
            cmbLeague.Text = cmbLeague.Text.Replace("'", "")
            bRtn = False
        End If
        ' Colons and semicolons are replaced because the semicolon joins the parts of the
        ' duplicate-check key below.
        If cmbLeague.Text.Contains(":") Or cmbLeague.Text.Contains(";") Then
            Msg = Msg & "TeamNames cannot contain colons (:) or semi-colon(;)." & vbCrLf & "Colon,Semi-colon was changed to a hyphen." & vbCrLf
            cmbLeague.Text = cmbLeague.Text.Replace(":", "-")
            cmbLeague.Text = cmbLeague.Text.Replace(";", "-")
            bRtn = False
        End If
        If txtNickName.Text.Contains(":") Or txtNickName.Text.Contains(";") Then
            Msg = Msg & "NickNames cannot contain colons (:) or semi-colon(;)." & vbCrLf & "Colon,Semi-colon was changed to a hyphen." & vbCrLf
            txtNickName.Text = txtNickName.Text.Replace(":", "-")
            txtNickName.Text = txtNickName.Text.Replace(";", "-")
            bRtn = False
        End If
        ' "None" is the first club entry and means no school/club is chosen.
        If cmbSchClub.Text = "None" Then
            Msg = Msg & DBPrefs.strOrgType & " is not assigned yet."
            bRtn = False
            cmbSchClub.Focus()
        End If
        ' Changing the club is refused while any game names this team as home or visitor.
        If curItem.SchClubName <> cmbSchClub.Text Then
            If Dbo.GetTab("Select * from RS_Games G Where G.Home_ID=" & curItem.ID.ToString & " or G.Visitor_ID=" & curItem.ID.ToString, "GamesOnSite").Rows.Count > 0 Then
                Msg = Msg & "Games exist For Team: " & curItem.Text & vbNewLine
                Msg = Msg & "Can't move Team to " & cmbSchClub.Text & "."
                bRtn = False
            End If
        End If

        ' Duplicate key is club;league;nickname in lower case, e.g. "Central;Varsity;Blue" becomes
        ' "central;varsity;blue"; Trim only strips the ends of the whole string.
        Name = (cmbSchClub.Text & ";" & cmbLeague.Text & ";" & txtNickName.Text).ToString.ToLower.Trim
        Found = XTeams.FindItemWithText(Name, Item)
        T = Item
        ' A match counts only if it is a stored team (ID above 0) and either this is a new team
        ' (ID 0) or it is a different team, so re-saving an unchanged team does not flag itself.
        If Found AndAlso (T.ID > 0 And (curItem.ID = 0 Or T.ID <> curItem.ID)) Then
            Msg = Msg & Name & " already Exists." & vbNewLine
            bRtn = False
        End If
        If txtFirstname.Text.Contains("'") Or txtLastname.Text.Contains("'") Then
            Msg = Msg & "Names cannot contain single quotes (')." & vbCrLf & "Single quote was removed." & vbCrLf
            txtFirstname.Text = txtFirstname.Text.Replace("'", "")
            txtLastname.Text = txtLastname.Text.Replace("'", "")
            bRtn = False
        End If
        ' The coach login name has the form "Last, First".
        Dim UserName As String = txtLastname.Text & ", " & txtFirstname.Text
        If Not CheckUniqueName(UserName, "C") Then
            bRtn = False
            Msg = Msg & ("Username '" & UserName & "' with Internet Passwords must be unique across All Coachs." & vbCrLf)
        End If
        ' Checked only when every other rule passed, so this message never appears alongside the
        ' others.
        If bRtn AndAlso cmbLeague.Text = "None" Then
            Msg = Msg & "League cannot be 'None'."
            bRtn = False
        End If
        Return bRtn
    End Function

    ''' <summary>
    ''' Looks for another row in the current Chp_ID whose lowercased "Last, First" equals Username.
    ''' The row whose ID equals curItem.ID is skipped. The user type picks the table: R refs, C team
    ''' coaches, A school/club contacts, P players. Returns False if any such row exists.
    ''' </summary>
    Public Function CheckUniqueName(ByRef Username As String, ByVal UserType As String) As Boolean
        Dim sql1 As String = ""
        Dim sql2 As String = ""
        ' With both names blank the name is ", ", which trims to ",", so there is nothing to
        ' compare and it counts as unique.
        If Username.Trim = "," Then Return True
        ' Lower-cased to match the SQL-side lowering, and any quote is doubled so it stays inside
        ' the SQL string literal.
        Dim SafeName As String = Username.ToLower.Replace("'", "''")
        If UserType = "R" Then
            sql1 = "Select Ref_ID from RS_Refs "
            sql2 = "Where " & Dbo.SqlLower() & "(Lastname + ', ' + Firstname) = '" & SafeName & "' and Chp_ID=" & Chp_ID.ToString +
                " and Ref_ID<>" & curItem.ID.ToString
        ElseIf UserType = "C" Then
            sql1 = "Select Team_ID from RS_Teams "
            sql2 = "Where " & Dbo.SqlLower() & "(CoachLastname + ', ' + CoachFirstname) = '" & SafeName & "' and Chp_ID=" & Chp_ID.ToString +
                " and Team_ID<>" & curItem.ID.ToString
        ElseIf UserType = "A" Then
            sql1 = "Select SchClub_ID from RS_SchClubs "
            sql2 = "Where " & Dbo.SqlLower() & "(ADLastname + ', ' + ADFirstname) = '" & SafeName & "' and Chp_ID=" & Chp_ID.ToString +
                " and SchClub_ID<>" & curItem.ID.ToString
        ElseIf UserType = "P" Then
            sql1 = "Select Player_ID from RS_Players "
            sql2 = "Where " & Dbo.SqlLower() & "(Lastname + ', ' + Firstname) = '" & SafeName & "' and Chp_ID=" & Chp_ID.ToString +
                " and Player_ID<>" & curItem.ID.ToString
        End If
        Dim Sql As String = sql1 & sql2
        Dim DT1 As DataTable = Dbo.GetTab(Sql, "Items")
        If DT1.Rows.Count > 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Copies the controls into curItem, or into a fresh team when adding, then stores it and
    ''' refreshes the dependent views. Callers run ChkSave first.
    ''' </summary>
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        If cmdSave.Text = "Add" Then
            curItem = New clsTeam
        End If
        T = curItem
        bTextChanged = False
        ' Club and league also appear on games and assignments, so a change there needs the wider
        ' refresh below.
        If T.SchClubName <> cmbSchClub.Text Or T.League <> cmbLeague.Text Then bTextChanged = True
        ' The club ID is cleared and then set from the club whose name matches the combo; if none
        ' matches it stays 0 and SchClubName keeps its old value.
        T.SchClubID = 0
        For Each DE As DictionaryEntry In XSchClubs.oItems
            S = DE.Value
            If S.Name = cmbSchClub.Text Then
                T.SchClubID = S.ItemID
                T.SchClubName = S.Name
            End If
        Next
        T.League = cmbLeague.Text
        T.NickName = txtNickName.Text
        T.Clss = txtClass.Text
        T.AgeGroup = txtAgeGroup.Text
        T.CoachFirstname = txtFirstname.Text
        T.CoachLastname = txtLastname.Text
        T.CoachHomePhone = txtHomePhone.Text
        T.CoachWorkPhone = txtWorkPhone.Text
        T.CoachCellPhone = txtCellPhone.Text
        T.CoachEmail = txtEmail.Text
        T.Password = txtPassword.Text

        ' "Save" means an existing team, which is updated in place.
        If cmdSave.Text = "Save" Then
            T.SavetoDB()
            If bTextChanged Then
                blnTeamsChanged = True
                ' Games and assignments are flagged as well because they show this team's club and
                ' league.
                blnGamesChanged = True
                blnAsssChanged = True
                frmAll2.InitItemsTables()
            Else
                blnTeamsChanged = True
                frmAll2.initTeams()
            End If
            SB.Panels(0).Text = T.Text & " saved."
            MessageBox.Show(T.Text & " saved.", "Team Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Adding stores the team and puts it into the collection; curItem then goes back to
            ' the item keyed 0, so after the list is rebuilt the form shows that entry again.
            T.AddtoDB(False, True)
            XTeams.oAdd(T)
            curItem = XTeams.oItems(0)
            blnTeamsChanged = True
            frmAll2.initTeams()
            SB.Panels(0).Text = T.Text & " added."
            MessageBox.Show(T.Text & " added.", "Team Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Rebuilds the item list so a new or renamed team appears under its current text.
        LoadItems()
        Return True
    End Function
    Public Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        ' returns false if an item is "new" or not changed or just loaded.
        T = curItem
        ChgItem = False
        ' The placeholder or a team with no club never counts as changed, so no save prompt
        ' appears for it.
        If cmbLeague.Text = "(new)" Or cmbSchClub.Text = "None" Then
            ChgItem = False
            Exit Function
        End If
        ' Any field that differs from curItem marks the team as changed.
        If T.SchClubName <> cmbSchClub.Text Then ChgItem = True
        If T.League <> cmbLeague.Text Then ChgItem = True
        If T.NickName <> txtNickName.Text Then ChgItem = True
        If T.Clss <> txtClass.Text Then ChgItem = True
        If T.AgeGroup <> txtAgeGroup.Text Then ChgItem = True
        If T.CoachFirstname <> txtFirstname.Text Then ChgItem = True
        If T.CoachLastname <> txtLastname.Text Then ChgItem = True
        If T.CoachHomePhone <> txtHomePhone.Text Then ChgItem = True
        If T.CoachWorkPhone <> txtWorkPhone.Text Then ChgItem = True
        If T.CoachCellPhone <> txtCellPhone.Text Then ChgItem = True
        If T.CoachEmail <> txtEmail.Text Then ChgItem = True
        If T.Password <> txtPassword.Text Then ChgItem = True

    End Function

    ''' <summary>
    ''' Finds the team whose display text equals Name by walking the collection, then fills every
    ''' control from it.
    ''' </summary>
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        For Each DE As DictionaryEntry In XTeams.oItems
            T = DE.Value
            If T.Text = Name Then Exit For
        Next
        cmbSchClub.Text = "none"
        ' School/club collection is keyed by ID, so the team's SchClubID gives its club directly.
        S = XSchClubs.oItems(T.SchClubID)
        cmbSchClub.SelectedItem = S.Name
        LoadLeagues(T.League)
        cmbLeague.Text = T.League
        ' LoadLeagues leaves index 0 ("None") selected when the team's league is not in the list.
        If T.League.Trim <> "(new)" And (T.League.Length > 0) _
            AndAlso (cmbLeague.SelectedIndex = 0) Then ' the team's league is not in the League list yet
            Dim L As New clsLeague
            L.League = T.League
            L.AddtoDB(True, True)
            LoadLeagues(T.League)
        End If
        txtNickName.Text = T.NickName
        txtFirstname.Text = T.CoachFirstname
        txtLastname.Text = T.CoachLastname
        txtHomePhone.Text = T.CoachHomePhone
        txtWorkPhone.Text = T.CoachWorkPhone
        txtCellPhone.Text = T.CoachCellPhone
        txtEmail.Text = T.CoachEmail
        txtClass.Text = T.Clss
        txtAgeGroup.Text = T.AgeGroup
        txtPassword.Text = T.Password
        ' A date more than 100 years old is treated as no login at all.
        lblLastLogin.Text = IIf(T.LastLoginDate < Now.AddYears(-100), "None", T.LastLoginDate.ToString(Pref.Display_mmddyy_Date) & " " & T.LastLoginDate.ToString("hh:mm tt"))
        curItem = T
        ' A league of "(new)" marks the item used for adding, so the button switches to Add.
        If T.League = "(new)" Then
            cmdSave.Text = "Add"
            ToolTip1.SetToolTip(cmdSave, "Add this Team")
            SB.Panels(0).Text = "Add " & curItem.Text
        Else
            cmdSave.Text = "Save"
            ToolTip1.SetToolTip(cmdSave, "Save this Team")
            ' Position counts from 1 because entry 0 is the adding entry; with six entries and
            ' index 3 selected it shows "(3/5)".
            SB.Panels(0).Text = "Edit: " & curItem.Text & " (" & cmbItems.SelectedIndex & "/" & (cmbItems.Items.Count - 1) & ")"
        End If

    End Sub
    Public Sub LoadLeagues(ByVal strTeamType As String)
        ' "None" stays at index 0 and remains selected unless an entry equals strTeamType.
        cmbLeague.Items.Clear()
        cmbLeague.Items.Add("None")
        cmbLeague.SelectedIndex = 0
        ' Union merges the team types already in use with the leagues table for the current
        ' Chp_ID, without duplicates, in alphabetical order.
        Sql = "Select Distinct TeamType as League from RS_Teams where Chp_ID=" & Chp_ID.ToString & " Union Select Distinct League from RS_Leagues where Chp_ID=" & Chp_ID.ToString & " order by League Asc "
        Dr = Dbo.GenGetReader(Sql)
        While Dr.Read
            tmp = Dr("League")
            cmbLeague.Items.Add(tmp)
            If tmp = strTeamType Then cmbLeague.SelectedIndex = cmbLeague.Items.Count - 1
        End While
        Dr.Close()
        Dr.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the item combo in the order of the main form's teams grid, marking listed teams
    ''' with bInGrid, then restores the selection.
    ''' </summary>
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        Dim ID As Integer
        For Each DE As DictionaryEntry In XTeams.oItems
            T = DE.Value
            T.bInGrid = False
        Next
        cmbItems.Items.Clear()
        ' Entry 0 is always the item keyed 0, so it is present even when the grid is empty.
        cmbItems.Items.Add(XTeams.oItems(0).Text)

        For Each Row As DataGridViewRow In frmAll2.DGTeams.Rows
            ' Cell 0 of each grid row holds the team ID used to find the team.
            ID = Row.Cells(0).Value
            For Each DE As DictionaryEntry In XTeams.oItems
                T = DE.Value
                If T.ItemID = ID Then
                    T.bInGrid = True
                    cmbItems.Items.Add(T.Text)
                    Exit For
                End If
            Next
        Next
        ' curItem is reselected only if it is still listed past entry 0; otherwise entry 0 is
        ' chosen, and the selection change reloads the controls.
        If curItem Is Nothing Or cmbItems.Items.Count <= 1 Then
            cmbItems.SelectedIndex = 0
        Else
            T = curItem
            If cmbItems.FindStringExact(curItem.Text) > 0 Then
                cmbItems.SelectedItem = curItem.Text
            Else
                cmbItems.SelectedIndex = 0
            End If
        End If
    End Sub

    Public Sub LoadSchClubs()
        cmbSchClub.Items.Clear()
        cmbSchClub.Items.Add("None")
        ' Clubs follow the "None" entry, so index 0 always means no club.
        XSchClubs.LoadComboWithItems(cmbSchClub, False)
        cmbSchClub.SelectedIndex = 0

        If Not curItem Is Nothing Then
            cmbSchClub.SelectedItem = curItem.SchClubName
        End If
    End Sub
    ''' <summary>
    ''' LoadSchClubs runs after LoadItems so it refills the club list and reselects the club of the
    ''' team LoadItems just chose.
    ''' </summary>
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        LoadItems()
        LoadSchClubs()
        Position()
        HP.HelpNamespace = HelpFile
    End Sub

    Private Sub Position()
        ' Button group sits three button heights above the bottom edge and is centred across the
        ' width, e.g. a 300-wide group in a 400-wide client goes at left 50.
        grpBtn.Top = Me.ClientSize.Height - (cmdSave.Height * 3)
        grpBtn.Left = (Me.ClientSize.Width - grpBtn.Width) \ 2

    End Sub

    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        ' Clearing curItem makes LoadItems fall back to entry 0.
        XTeams.Remove(curItem.ID)
        curItem = Nothing
        blnTeamsChanged = True
        ' Games, assignments and players refer to the team, so their tables are flagged for
        ' refresh too.
        blnGamesChanged = True
        blnAsssChanged = True
        blnPlayersChanged = True
        frmAll2.InitItemsTables()
        LoadItems()
    End Sub

    ''' <summary>
    ''' With bAskSave False (the Save button) it goes straight to validation. With True it first
    ''' asks: an existing team gets a save prompt. A new team with both club and league chosen gets
    ''' an add prompt only if its key is not already taken; otherwise it returns False without
    ''' saving.
    ''' </summary>
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        AskSave = False
        Dim bNot As Boolean
        If bAskSave Then
            Dim tmp As Boolean
            If cmdSave.Text = "Save" Then
                tmp = MessageBox.Show("Save the changes to " & curItem.Text & "?", "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes

            ElseIf cmbSchClub.SelectedIndex > 0 And cmbLeague.SelectedIndex > 0 Then
                Dim Name As String = (cmbSchClub.Text & ";" & cmbLeague.Text & ";" & txtNickName.Text).ToString.ToLower.Trim
                Dim Item As clsItem
                Dim Found As Boolean = XTeams.FindItemWithText(Name, Item)
                T = Item
                If Not Found Then
                    tmp = MessageBox.Show("Add the " & Sing(MenuType) & ": " & cmbSchClub.Text & ";" & cmbLeague.Text & ";" & txtNickName.Text & "?", "Add the " & Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
                End If
            Else
                tmp = False
                ' they dropped the lists and refused to save it, abort the selection thru exit select
                Exit Function
            End If
            If Not tmp Then
                ' they refused to save this one
                Return False
            End If
        End If
        ' Msg holds every validation message, shown together when the save is refused.
        If ChkSave(Msg, bNot) Then
            If SaveItem() Then
                If cmdSave.Text = "Add" Then
                    ' After an add the list returns to entry 0, ready for the next team.
                    cmbItems.SelectedIndex = 0
                End If
                Return True
            Else
                Return False
            End If
        Else
            MessageBox.Show(Sing(MenuType) & " cannot be Saved: " & vbNewLine & Msg, Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        ' ItemID 0 is the entry used for adding, which has no stored row to delete.
        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' cannot delete a (new) one            
        Else
            ' IsOkToRemoveFromDB(True) decides whether the delete goes ahead; DeleteItem only runs
            ' when it returns True.
            If curItem.IsOkToRemoveFromDB(True) Then
                DeleteItem()
            End If
        End If
    End Sub
    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        ' Pending edits are offered for saving before the form moves off the current team.
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex < (cmbItems.Items.Count - 1) Then
            ' Changing SelectedIndex raises the combo's handler, which loads the team; the
            ' following call loads it again.
            cmbItems.SelectedIndex += 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub

    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex -= 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub
    ''' <summary>
    ''' Get returns the shown team's ID. Set looks the team up by key rec and selects its text,
    ''' which loads it through the combo handler. If that text is already selected no event fires,
    ''' so LoadItem is called directly.
    ''' </summary>
    Public Property ShowItem As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            Return curItem.ItemID
        End Get
        Set(ByVal rec As Integer)
            curItem = XTeams.oItems(rec)
            If cmbItems.SelectedItem <> curItem.Text Then
                cmbItems.SelectedItem = curItem.Text
            Else
                LoadItem(curItem.Text)
            End If
        End Set
    End Property

    Private Sub cmbSchClub_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSchClub.SelectedIndexChanged

    End Sub
End Class
