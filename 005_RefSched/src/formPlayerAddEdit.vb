' Edits the player records held in XPlayers, one player at a time, picked from a combo that lists
' the new-player entry first and then the rows of frmAll2.DGPlayers. Picking an entry runs
' LoadItem, which copies that player into the P field and into the controls. ChgItem compares the
' controls with P, and AskSave runs ChkSave and then SaveItem, which writes back to the database
' and refreshes frmAll2. Moving to another player, closing and opening the combo each offer to
' save pending edits first. Pictures are scaled to fit the picture box and stored through Dbo as
' image kind 2 under the player's ItemID.
Imports System.IO

Public Class formPlayerAddEdit
    Implements BaseItemAddEditForm
    ''' <summary>
    ''' Player last loaded into the controls; ChgItem compares the controls against it, and SaveItem
    ''' reuses it for the record being written.
    ''' </summary>
    Private P As clsPlayer
    ''' <summary>
    ''' Record being edited; its ItemID is 0 for the new-player entry, which ChkDelete and
    ''' SavePicture test for.
    ''' </summary>
    Private curItem As clsPlayer
    Dim dy As Date
    ''' <summary>
    ''' Cleared by LoadItem and LoadItems; when set, ChgItem reports a change even if every field
    ''' matches.
    ''' </summary>
    Dim bDaysChanged As Boolean
    Dim bGamesRemoved As Boolean
    Dim bCancel As Boolean
    Dim bAskSave As Boolean
    Dim bTextChanged As Boolean
    ''' <summary>
    ''' Passed through GSubs.Sing to build the singular noun used in the prompts and error boxes.
    ''' </summary>
    Dim MenuType As String = "Players"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Position()
    End Sub

    Private Sub PlayerAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Position()
        HP.HelpNamespace = HelpFile
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        AskSave(False)
    End Sub

    Private Sub cmbPlayers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        LoadItem(cmbItems.SelectedItem)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub

    Private Sub PlayerAddEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Position()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub

    Private Sub PlayerAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Hide()
        ' The form is only hidden and kept for reuse; the close goes through only while gClosing
        ' is set.
        If Not gClosing Then e.Cancel = True
    End Sub

    Private Sub PlayerAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Unsaved edits are offered for saving before hiding; bAskSave is set only for the length
        ' of the prompt.
        If ChgItem() Then
            bAskSave = True
            AskSave(True)
            bAskSave = False
        End If
        Me.Hide()
    End Sub

    Private Sub cmbPlayers_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        ' Offers to save before the list opens, because choosing another entry reloads the
        ' controls and would discard the edits.
        If ChgItem() Then
            bAskSave = True
            AskSave(True)
            bAskSave = False
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Players")
    End Sub

    Public Sub LoadTeams()
        ' Index 0 is always "None", which ChkSave rejects, so a player with no matching team
        ' cannot be saved until a team is picked.
        cmbTeam.Items.Clear()
        cmbTeam.Items.Add("None")
        XTeams.LoadComboWithItems(cmbTeam, False)
        cmbTeam.SelectedIndex = 0
        If curItem IsNot Nothing Then
            ' Selects the team by TextA only when the lookup found a real team (ID above 0);
            ' otherwise "None" stays selected.
            XTeams.FindItemWithID(curItem.Team_ID, T)
            If T.ID > 0 Then cmbTeam.SelectedItem = T.TextA
        End If
    End Sub


    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        ' Players are listed before teams, and the date pickers then take their display format
        ' from Pref.
        LoadItems()
        LoadTeams()

        dateStart.CustomFormat = Pref.Display_mmddyy_Date
        ToolTip1.SetToolTip(dateStart, "Player's Start Date - " & Pref.Display_mmddyy_Date)
        dateBirth.CustomFormat = Pref.Display_mmddyy_Date
        ToolTip1.SetToolTip(dateBirth, "Player's Birth Date - " & Pref.Display_mmddyy_Date)
    End Sub

    ''' <summary>
    ''' Runs every check and collects a message for each one that fails, so the user sees all
    ''' problems at once; returns True only when none failed.
    ''' </summary>
    Public Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean Implements BaseItemAddEditForm.ChkSave
        Dim FullName As String
        ' This local P holds the duplicate-name lookup so that the form's P field, which ChgItem
        ' compares against, is left alone.
        Dim P As clsPlayer = Nothing
        Dim bSave As Boolean
        bSave = True
        Msg = ""

        If bSave And txtFirstname.Text.ToLower = "(new)" Then
            Msg = Msg & "Firstname cannot be '(new)'." & vbCrLf & vbCrLf
            bSave = False
        End If

        ' Single quotes are stripped from both boxes here, yet the save still fails, so the user
        ' sees the cleaned names before saving again.
        If txtFirstname.Text.Contains("'") Or txtLastname.Text.Contains("'") Then
            Msg = Msg & "Names cannot contain single quotes (')." & vbCrLf & "Single quote was removed." & vbCrLf
            txtFirstname.Text = txtFirstname.Text.Replace("'", "")
            txtLastname.Text = txtLastname.Text.Replace("'", "")
            bSave = False
        End If

        ' Names are matched in the "Lastname, Firstname" form, the same text the combo shows.
        FullName = txtLastname.Text & ", " & txtFirstname.Text
        If XPlayers.FindItemWithText(FullName, P) Then
            ' A match always blocks the new-player entry (ItemID 0); for an existing player it
            ' blocks only when the match is a different record.
            If curItem.ItemID = 0 Or (curItem.ID > 0 And P.ID > 0 And (P.ID <> curItem.ItemID)) Then
                Msg = Msg & FullName & " already Exists." & vbCrLf
                bSave = False
            End If
        End If

        Dim UserName As String
        UserName = txtLastname.Text & ", " & txtFirstname.Text
        If cmbTeam.Text = "None" Then
            Msg = Msg & "Team is not assigned yet."
            bSave = False
            cmbTeam.Focus()
        End If

        If Not CheckUniqueName(UserName, "P") Then
            bSave = False
            Msg = Msg & "Username '" & UserName & "' with Internet Passwords must be unique across All Players." & vbCrLf
        End If

        ' Each character of strPasswordChk is tested against the password, first name and last
        ' name in that order; the first hit ends the loop, so at most one of these messages is
        ' added.
        For i = 0 To strPasswordChk.Length - 1
            If txtPassword.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                bSave = False
                Msg = Msg & "Password cannot contain any one of the following characters: " & strPasswordChk & vbCrLf
                Exit For
            End If
            If txtFirstname.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                bSave = False
                Msg = Msg & "FirstName cannot contain any one of the following characters: " & strPasswordChk & vbCrLf
                Exit For
            End If
            If txtLastname.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                bSave = False
                Msg = Msg & "Lastname cannot contain any one of the following characters: " & strPasswordChk & vbCrLf
                Exit For
            End If
        Next

        ChkSave = bSave
    End Function

    ''' <summary>
    ''' Returns False when another row in the same Chp_ID already has this "Lastname, Firstname".
    ''' The UserType letter picks the referee, coach, administrator or player table, and the row
    ''' with curItem.ID is left out so a record never clashes with itself.
    ''' </summary>
    Function CheckUniqueName(ByRef Username As String, ByVal UserType As String) As Boolean
        Dim strSQL As String
        Dim SQLRef As String
        Dim SQLWhere As String
        Dim LastUpd As Date
        SQLRef = ""
        SQLWhere = ""
        LastUpd = Nothing
        ' With both names blank the text is ", ", which trims to ","; that is treated as unique
        ' rather than queried.
        If Username.Trim = "," Then
            CheckUniqueName = True
            Exit Function
        End If

        If UserType = "R" Then ' Referee
            SQLRef = "Select Ref_ID from RS_Refs "
            ' The stored names are lower-cased through dbo.SqlLower and compared with the
            ' lower-cased input, so case is ignored; single quotes are doubled so they stay inside
            ' the SQL literal.
            SQLWhere = "Where " & dbo.SqlLower & "(Lastname + ', ' + Firstname) = '" & Username.ToLower.Replace("'", "''") & "'" & _
                " and Chp_ID=" & Chp_ID.ToString & " and Ref_ID<>" & curItem.ID.ToString
        ElseIf UserType = "C" Then ' Team Coach
            SQLRef = "Select Team_ID from RS_Teams "
            SQLWhere = "Where " & dbo.SqlLower & "(CoachLastname + ', ' + CoachFirstname) = '" & Username.ToLower.Replace("'", "''") & "'" & _
                " and Chp_ID=" & Chp_ID.ToString & " and Team_ID<>" & curItem.ID.ToString
        ElseIf UserType = "A" Then ' Administrator
            SQLRef = "Select SchClub_ID from RS_SchClubs "
            SQLWhere = "Where " & dbo.SqlLower & "(ADLastname + ', ' + ADFirstname) = '" & Username.ToLower.Replace("'", "''") & "'" & _
                " and Chp_ID=" & Chp_ID.ToString & " and SchClub_ID<>" & curItem.ID.ToString
        ElseIf UserType = "P" Then ' Player
            SQLRef = "Select Player_ID from RS_Players "
            SQLWhere = "Where " & dbo.SqlLower & "(Lastname + ', ' + Firstname) = '" & Username.ToLower.Replace("'", "''") & "'" & _
                " and Chp_ID=" & Chp_ID.ToString & " and Player_ID<>" & curItem.ID.ToString
        End If
        strSQL = SQLRef & SQLWhere
        If dbo.GetTab(strSQL, "Items").Rows.Count > 0 Then
            CheckUniqueName = False
        Else
            CheckUniqueName = True
        End If
    End Function

    ''' <summary>
    ''' Checks the name against players, then coaches, then school-club administrators, stopping at
    ''' the first table that has a match. Only rows with a non-blank InternetPassword count, and the
    ''' UserType letter adds an exclusion of curItem.ID to one of the queries.
    ''' </summary>
    Public Function CheckUniqueNameX(ByRef Username As String, ByVal UserType As String) As Boolean
        Dim strSQL As String
        Dim SQLRef As String
        Dim SQLWhere As String
        Dim LastUpd As Date
        LastUpd = Nothing
        If Username.Trim = "," Then
            CheckUniqueNameX = True
            Exit Function
        End If
        ' With no password typed the name cannot clash with another login, so the check passes
        ' without querying.
        If txtPassword.Text.Length = 0 Then
            CheckUniqueNameX = True
            Exit Function
        End If

        SQLRef = "Select Player_ID from RS_Players "
        SQLWhere = "Where " & dbo.SqlLower & "(Lastname + ', ' + Firstname) = '" & Username.ToLower.Replace("'", "''") & "'" & _
            " and Chp_ID=" & Chp_ID.ToString & " and RTrim(" & dbo.SqlNvl("InternetPassword", "''") & ")<>'' "

        If UserType = "R" Then ' Referee
            SQLWhere = SQLWhere & " and Player_ID<>" & curItem.ID.ToString
        End If

        strSQL = SQLRef & SQLWhere
        If dbo.GetTab(strSQL, "Player").Rows.Count > 0 Then
            CheckUniqueNameX = False
            Exit Function
        End If

        SQLRef = "Select Team_ID from RS_Teams "
        SQLWhere = "Where " & dbo.SqlLower & "(CoachLastname + ', ' + CoachFirstname) = '" & Username.ToLower.Replace("'", "''") & "'" & _
            " and Chp_ID=" & Chp_ID.ToString & " and RTrim(" & dbo.SqlNvl("InternetPassword", "''") & ")<>'' "

        If UserType = "C" Then ' Team Coach
            SQLWhere = SQLWhere & " and Team_ID<>" & curItem.ID.ToString
        End If
        strSQL = SQLRef & SQLWhere
        If dbo.GetTab(strSQL, "Coach").Rows.Count > 0 Then
            CheckUniqueNameX = False
            Exit Function
        End If

        SQLRef = "Select SchClub_ID from RS_SchClubs "
        SQLWhere = "Where " & dbo.SqlLower & "(ADLastname + ', ' + ADFirstname) = '" & Username.ToLower.Replace("'", "''") & "'" & _
            " and Chp_ID=" & Chp_ID.ToString & " and RTrim(" & dbo.SqlNvl("InternetPassword", "''") & ")<>'' "

        If UserType = "A" Then ' Administrator
            SQLWhere = SQLWhere & " and SchClub_ID<>" & curItem.ID.ToString
        End If
        strSQL = SQLRef & SQLWhere
        If dbo.GetTab(strSQL, "AD").Rows.Count > 0 Then
            CheckUniqueNameX = False
            Exit Function
        End If

        CheckUniqueNameX = True
    End Function

    ''' <summary>
    ''' Copies the controls into curItem, then either updates the existing row or adds a new one.
    ''' Afterwards it rebuilds the combo so the list matches the grid. The caller must have passed
    ''' ChkSave first.
    ''' </summary>
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        If cmdSave.Text = "Add" Then
            ' In Add mode a fresh record is built, so the "(new)" template entry itself is never
            ' overwritten.
            curItem = New clsPlayer
        End If

        P = curItem

        bTextChanged = False
        ' A name change alters the player's display text, so the shared tables are fully rebuilt
        ' below instead of only the player list.
        If P.Firstname <> txtFirstname.Text Or P.Lastname <> txtLastname.Text Then
            bTextChanged = True
        End If

        ' The combo shows each team's Text, which is not the Org;League;NickName key that
        ' FindItemWithText looks up, so the team is found by its Text as the game form does.
        For Each de As DictionaryEntry In XTeams.oItems
            If de.Value.Text = cmbTeam.Text Then T = de.Value
        Next
        P.Team_ID = T.ItemID
        P.SchClub_ID = T.SchClubID
        P.Firstname = txtFirstname.Text
        P.Lastname = txtLastname.Text
        P.StreetAddr = txtStreetAddr.Text
        P.City = txtCity.Text
        P.State = txtState.Text
        P.Zip = txtZip.Text
        P.HomePhone = txtHomePhone.Text
        P.WorkPhone = txtWorkPhone.Text
        P.CellPhone = txtCellPhone.Text
        P.Email = txtEmail.Text
        P.StartDate = dateStart.Value
        P.BirthDate = dateBirth.Value
        ' Stored as "Y" or "N"; the flag defaults to "N" and turns "Y" only when the box is
        ' ticked.
        P.ActiveFlag = "N"
        If chkActive.Checked Then P.ActiveFlag = "Y"
        P.PlyrPosition = txtPlyrPosition.Text
        P.Clss = txtClass.Text

        P.Password = txtPassword.Text

        If cmdSave.Text = "Save" Then
            P.SavetoDB()
            If bTextChanged Then
                blnPlayersChanged = True
                frmAll2.InitItemsTables()
            Else
                blnPlayersChanged = True
                frmAll2.initPlayers()
            End If
            SB.Panels(0).Text = P.Text & " saved."
            MessageBox.Show(P.Text & " saved.", "Player Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The add goes ahead when the full version is running, or when the current count,
            ' template entry included, is still within LimMax.
            If Not bLimitedVersion Or XPlayers.oItems.Count <= XPlayers.LimMax Then
                P.AddtoDB(False, True)
                XPlayers.oAdd(P)
                curItem = XPlayers.oItems.Item(0)
                blnPlayersChanged = True
                frmAll2.initPlayers()
                SB.Panels(0).Text = P.Text & " added."
                MessageBox.Show(P.Text & " added.", "Player Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf bLimitedVersion Then
                MessageBox.Show("Maximum Players allowed in the Limited version: " & XPlayers.LimMax.ToString, "Limited Version Maximum Players Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        ' Rebuilding the combo selects curItem again, which reloads the controls from the saved
        ' record.
        LoadItems()
        Return True
    End Function

    ''' <summary>
    ''' Finds the player by its combo text and copies every field into the controls. It also sets P
    ''' and curItem, and switches the Save button between Add and Save mode.
    ''' </summary>
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem

        XPlayers.FindItemWithText(Name, P)
        XTeams.FindItemWithID(P.Team_ID, T)

        If T.ID > 0 Then
            cmbTeam.Text = T.TextA
        ElseIf cmbTeam.Items.Count > 0 Then
            cmbTeam.SelectedIndex = 0
        End If

        txtFirstname.Text = P.Firstname
        txtLastname.Text = P.Lastname
        txtStreetAddr.Text = P.StreetAddr
        txtCity.Text = P.City
        txtState.Text = P.State
        txtZip.Text = P.Zip
        txtHomePhone.Text = P.HomePhone
        txtWorkPhone.Text = P.WorkPhone
        txtCellPhone.Text = P.CellPhone
        txtEmail.Text = P.Email
        dateStart.Value = P.StartDate
        dateBirth.Value = P.BirthDate
        lblAge.Text = ""
        ' A birth date of 01/01/1900 marks no date recorded, so no age is shown.
        If P.BirthDate <> CDate("01/01/1900") Then lblAge.Text = "Age: " & GetAge(P.BirthDate).ToString
        ' A last login more than 100 years back means the player has never logged in and shows
        ' "None"; otherwise the date uses the user's preferred format plus a 12-hour time.
        lblLastLogin.Text = IIf(P.LastLoginDate < Now.AddYears(-100), "None",
            P.LastLoginDate.ToString(Pref.Display_mmddyy_Date) & " " & P.LastLoginDate.ToString("hh:mm tt"))

        chkActive.Checked = CheckL(P.ActiveFlag, "Y")
        txtPlyrPosition.Text = P.PlyrPosition
        txtClass.Text = P.Clss

        txtPassword.Text = P.Password

        pbPicture.Image = Dbo.GetImageFromDatabase(2, P.ItemID)

        curItem = P
        ' The "(new)" entry puts the form in Add mode and ticks Active by default.
        If P.Firstname = "(new)" Then
            cmdSave.Text = "Add"
            chkActive.Checked = True

            ToolTip1.SetToolTip(cmdSave, "Add this Player")
            SB.Panels(0).Text = "Add " & curItem.Text
        Else
            cmdSave.Text = "Save"
            ToolTip1.SetToolTip(cmdSave, "Save this Player")
            ' The counter reads as position out of players, because index 0 is the template entry;
            ' for example, the third player of ten shows "(3/10)".
            SB.Panels(0).Text = "Edit: " & curItem.Text & " (" & cmbItems.SelectedIndex & "/" & cmbItems.Items.Count - 1 & ")"
        End If
        bDaysChanged = False
        txtFirstname.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the combo from the player grid in grid order, so players hidden from the grid are
    ''' not offered. Each player's bInGrid flag is reset to match.
    ''' </summary>
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        Dim r As Integer
        For Each RE As DictionaryEntry In XPlayers.oItems
            ' Every flag is cleared first; only players found in the grid rows below are marked
            ' again.
            P = CType(RE.Value, clsPlayer)
            P.bInGrid = False
        Next
        cmbItems.Items.Clear()

        cmbItems.Items.Add(XPlayers.oItems(0).Text)
        For Each grRow As DataGridViewRow In frmAll2.DGPlayers.Rows
            ' Cell 0 of each grid row holds the player's key in XPlayers.oItems.
            r = CInt(grRow.Cells(0).Value)
            P = CType(XPlayers.oItems(r), clsPlayer)
            P.bInGrid = True
            cmbItems.Items.Add(P.Text)
        Next

        ' Setting the selection raises SelectedIndexChanged, which calls LoadItem, so the controls
        ' always show the chosen entry afterwards.
        If curItem Is Nothing Or cmbItems.Items.Count <= 1 Then
            cmbItems.SelectedIndex = 0
        Else
            P = CType(XPlayers.oItems(curItem.ItemID), clsPlayer)
            ' A result of 0 would be the template entry, so only a match above 0 reselects the
            ' current player; otherwise the template is shown.
            If cmbItems.FindStringExact(curItem.Text) > 0 Then
                cmbItems.SelectedItem = curItem.Text
            Else
                cmbItems.SelectedIndex = 0
            End If
        End If

        bDaysChanged = False
    End Sub

    Private Sub Position()
        ' Puts the button group three button-heights above the bottom edge and centres it; for
        ' example, a client width of 500 and a group width of 300 give Left = 100.
        grpBtn.Top = ClientSize.Height - cmdSave.Height * 3
        grpBtn.Left = (ClientSize.Width - grpBtn.Width) \ 2
    End Sub

    ''' <summary>
    ''' Returns True when any control differs from P, the player last loaded. An untouched template
    ''' entry, still named "(new)" with an empty last name, is checked on its name fields only, so
    ''' it prompts nothing.
    ''' </summary>
    Public Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        ChgItem = False
        If P.Firstname <> txtFirstname.Text Then ChgItem = True
        If P.Lastname <> txtLastname.Text Then ChgItem = True

        If txtFirstname.Text.ToLower <> "(new)" Or txtLastname.Text.Length > 0 Then
            If P.StreetAddr <> txtStreetAddr.Text Then ChgItem = True
            If P.City <> txtCity.Text Then ChgItem = True
            If P.State <> txtState.Text Then ChgItem = True
            If P.Zip <> txtZip.Text Then ChgItem = True
            If P.HomePhone <> txtHomePhone.Text Then ChgItem = True
            If P.WorkPhone <> txtWorkPhone.Text Then ChgItem = True
            If P.CellPhone <> txtCellPhone.Text Then ChgItem = True
            If P.Email <> txtEmail.Text Then ChgItem = True
            If P.StartDate <> dateStart.Value Then ChgItem = True
            If P.BirthDate <> dateBirth.Value Then ChgItem = True
            ' The flag is tested both ways through CheckL, so a flag that is neither "Y" nor "N"
            ' does not count as a change.
            If CheckL(P.ActiveFlag, "N") And chkActive.Checked Then ChgItem = True
            If CheckL(P.ActiveFlag, "Y") And Not chkActive.Checked Then ChgItem = True
            If P.PlyrPosition <> txtPlyrPosition.Text Then ChgItem = True
            If P.Clss <> txtClass.Text Then ChgItem = True
            If P.Password <> txtPassword.Text Then ChgItem = True
            If bDaysChanged Then ChgItem = True
        End If

    End Function

    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        ' After removal curItem is cleared, and LoadItems falls back to the template entry.
        XPlayers.Remove(curItem.ID)
        curItem = Nothing

        ' Players, games and the Asss data are all flagged as changed before frmAll2 rebuilds its
        ' tables.
        blnPlayersChanged = True
        blnGamesChanged = True
        blnAsssChanged = True
        frmAll2.InitItemsTables()
        LoadItems()
    End Sub

    ''' <summary>
    ''' The parameter hides the field of the same name. When it is True the user confirms first, and
    ''' "No" returns False without validating. Otherwise ChkSave runs, then SaveItem, and a failed
    ''' check shows the collected messages.
    ''' </summary>
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        Dim rc As DialogResult
        If bAskSave Then
            If cmdSave.Text = "Save" Then
                rc = MessageBox.Show("Save the changes to " & curItem.Text & "?" _
                    , "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Else
                rc = MessageBox.Show("Add the " & GenSubs.GSubs.Sing(MenuType) & ": " & txtFirstname.Text & ", " & txtLastname.Text & "?" _
                    , "Add the " & GenSubs.GSubs.Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If
            If rc <> Windows.Forms.DialogResult.Yes Then
                Return False
            End If
        End If
        If ChkSave(Msg, False) Then
            If SaveItem() Then
                If cmdSave.Text = "Add" Then
                    ' After an add the combo returns to the template entry, ready for the next new
                    ' player.
                    cmbItems.SelectedIndex = 0
                End If
                Return True
            End If
        Else
            MessageBox.Show(GenSubs.GSubs.Sing(MenuType) & " cannot be Saved: " & vbCrLf & Msg, GenSubs.GSubs.Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return False
    End Function

    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        ' ItemID 0 is the unsaved template entry, which has no database row to delete.
        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & GenSubs.GSubs.Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If curItem.IsOkToRemoveFromDB(True) Then
            DeleteItem()
        End If

    End Sub

    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        ' The user is offered a save, but the move goes ahead whatever the answer.
        If ChgItem() Then
            AskSave(True)
        End If
        If cmbItems.SelectedIndex < cmbItems.Items.Count - 1 Then
            cmbItems.SelectedIndex += 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub

    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then
            AskSave(True)
        End If
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex -= 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub

    ''' <summary>
    ''' Reading gives the ItemID of the player shown; writing a key selects that player.
    ''' </summary>
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            ShowItem = curItem.ItemID
        End Get
        Set(ByVal Tag As Integer)
            curItem = CType(XPlayers.oItems(Tag), clsPlayer)
            ' When that player is already selected no SelectedIndexChanged fires, so LoadItem is
            ' called directly to refresh the controls.
            If cmbItems.SelectedItem <> curItem.Text Then
                cmbItems.SelectedItem = curItem.Text
            Else
                LoadItem(curItem.Text)
            End If
        End Set
    End Property

    Private Sub btnPictureBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPictureBrowse.Click
        Dim FileName As String
        Dim StartPath As String

        StartPath = ""
        FileName = ""

        GenSubs.GSubs.GetFileName(StartPath, FileName, "Select the Picture File.", _
            "jpg Files (*.jpg)|*.jpg|All Files (*.*)|*.*")
        ' An empty FileName means no file was chosen, so nothing is uploaded.
        If FileName.Length > 0 Then UploadPicture(StartPath, FileName, curItem.ItemID)
    End Sub

    Sub UploadPicture(ByVal strFldr As String, ByVal FileName As String, ByVal Player_ID As Integer)
        Dim w As Integer = pbPicture.Width
        Dim h As Integer = pbPicture.Height
        Dim s = strFldr & FileName
        If File.Exists(s) Then
            Dim Img As Image = Image.FromFile(s)
            ' make image fit aspect
            Dim imgHRatio As Double = (Img.Height / Img.Width)
            Dim containerRatio As Double = (pbPicture.Height / pbPicture.Width)
            If imgHRatio > containerRatio Then
                w = CInt(w * (containerRatio / imgHRatio))
            Else
                h = CInt(h * (imgHRatio / containerRatio))
            End If

            ' resize bitmap
            Dim b As Bitmap = New Bitmap(w, h)
            Dim g As Graphics = Graphics.FromImage(b)
            g.DrawImage(Img, 0, 0, w, h)
            g.Dispose()
            Img.Dispose()
            ' Finally disposes the scaled bitmap even when NoWrite exits early or the save throws.
            Try
                If NoWrite() Then Exit Sub
                ' save to database and preview
                SavePicture(b, Player_ID)
            Catch ex As Exception
                MessageBox.Show("An Error Occured: " + ex.Message)
            Finally
                b.Dispose()
            End Try
        End If
    End Sub

    Sub RemovePicture(ByVal Player_ID As Integer)
        ' Stores the box's InitialImage in place of the photo, then reloads what the database now
        ' holds.
        SavePicture(pbPicture.InitialImage, Player_ID)
        pbPicture.Image = Dbo.GetImageFromDatabase(2, Player_ID)
    End Sub

    Sub SavePicture(ByVal Img As Image, ByVal Player_ID As Integer)
        ' A player without an ItemID has no row to attach the image to, so it must be saved first.
        If Player_ID = 0 Then
            MessageBox.Show("Player must first be saved before picture is added.")
            Exit Sub
        End If
        If NoWrite() Then Exit Sub
        Dbo.SaveImageToDatabase(Img, 2, curItem.ItemID)
        pbPicture.Image = Dbo.GetImageFromDatabase(2, Player_ID)
    End Sub

    Private Sub btnPictureClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPictureClear.Click
        If MessageBox.Show("Do you want to Remove Picture?", "Remove Picture?",
                     MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            RemovePicture(curItem.ItemID)
        End If
    End Sub

    Private Sub dateBirth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dateBirth.ValueChanged
        lblAge.Text = ""
        ' Tests the picker, so while it holds the 01/01/1900 marker no age shows.
        If dateBirth.Value <> CDate("01/01/1900") Then lblAge.Text = "Age: " & GetAge(dateBirth.Value).ToString
    End Sub

    ''' <summary>
    ''' DateDiff with "yyyy" counts year boundaries crossed, so one year comes off if this year's
    ''' birthday is still ahead. For example, born in month 8 and checked in month 3 of a year ten
    ''' years on, 10 becomes 9. DateSerial rolls a 29 February birthday over to 1 March in non-leap
    ''' years.
    ''' </summary>
    Function GetAge(ByVal BirthDate As Date) As Integer
        GetAge = DateDiff("yyyy", BirthDate, Now)
        If Now < (DateSerial(Now.Year, BirthDate.Month, BirthDate.Day)) Then
            GetAge = GetAge - 1
        End If
    End Function


End Class
