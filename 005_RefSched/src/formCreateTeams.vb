' Creates teams in bulk by one of two methods. Load fills a checked list of leagues, the parallel
' SelTeams array, and two combo boxes whose first entry is "All"; checking a league in clbAvl
' copies its name into clbSel. Method 1 (CreateTeams) adds one team per org unit for every league
' name in clbSel, while Method 2 (CreateTeams2) adds nudTeams teams for the chosen org unit and
' league through AddMultipleTeams. Both send each team through AddTeam, which renumbers clashing
' nicknames and counts inserts in NNewTeams, then reload the global team list and refresh frmAll2.
Imports RSCode
Imports GenSubs
Imports System.Windows.Forms

Public Class formCreateTeams
    Dim bHandleCheck As Boolean = True
    ''' <summary>
    ''' NNewTeams counts the rows that AddTeam inserted; each create run resets it and then reports
    ''' it in the summary message.
    ''' </summary>
    Dim NNewPlayers, NNewTeams, NPreExisted As Integer
    ''' <summary>
    ''' SelTeams holds league names at the same indexes as the clbAvl items, so ItemCheck can turn
    ''' e.Index back into a name; VB array sizing gives it AvlLeagues.Length + 1 slots.
    ''' </summary>
    Public SelTeams(clsGlobals.AvlLeagues.Length) As String
    ''' <summary>
    ''' Msg is reused by both create methods for the confirmation prompt and then for the result
    ''' message.
    ''' </summary>
    Dim Msg As String = ""
    Public TeamsSel As DataTable
    Public etTs As ET.clsETEleTab = Nothing

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub CreateTeams_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label5.Text = clsGlobals.DBPrefs.strOrgType & ":"
        Me.Label4.Text = "Method 2 will create the number of Teams Specified for the selected " & clsGlobals.DBPrefs.strOrgType & " and/or League."
        Me.lblMeth1Desc.Text = "Method 1 will create a Team with in the selected Leagues for every currently defined " & clsGlobals.DBPrefs.strOrgType & "."

        Dim NC As Integer
        NC = 0
        Dim DE As DictionaryEntry
        ' Only leagues with ID > 0 are listed, and NC keeps SelTeams aligned with the list: the
        ' league at clbAvl index n is stored in SelTeams(n).
        For Each DE In clsGlobals.XLeagues.oItems
            clsGlobals.L = DirectCast(DE.Value, clsLeague)
            If clsGlobals.L.ID > 0 Then
                clbAvl.Items.Add(clsGlobals.L.League)
                NC += 1
                SelTeams(NC - 1) = clsGlobals.L.League
            End If
        Next

        Me.lblNTeamsMeth2.Text = "Number of Teams to Create for each " & clsGlobals.DBPrefs.strOrgType & " and each League selected:"

        ' Index 0 of both combos is "All"; CreateTeams2 relies on this to choose its loop branch
        ' and subtracts one from Items.Count when it estimates the total.
        Me.cmbSCL.Items.Clear()
        Me.cmbSCL.Items.Add("All")
        For Each DE In clsGlobals.XSchClubs.oItems
            clsGlobals.S = DirectCast(DE.Value, clsSchClub)
            If clsGlobals.S.ItemID > 0 Then
                Me.cmbSCL.Items.Add(clsGlobals.S.Name)
            End If
        Next
        Me.cmbSCL.SelectedIndex = 0

        Me.cmbLeague.Items.Clear()
        Me.cmbLeague.Items.Add("All")
        For Each DE In clsGlobals.XLeagues.oItems
            clsGlobals.L = DirectCast(DE.Value, clsLeague)
            ' This filter tests ItemID, while the checked list above tests ID.
            If clsGlobals.L.ItemID > 0 Then
                Me.cmbLeague.Items.Add(clsGlobals.L.League)
            End If
        Next
        Me.cmbLeague.SelectedIndex = 0

    End Sub

    Private Sub clbAvl_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbAvl.ItemCheck
        Dim ItemFound As Boolean
        Dim i As Integer
        Dim NI As Integer
        Dim AddNum As Integer

        ' ItemCheck fires before the state changes, so CurrentValue and NewValue describe the
        ' transition; transitions to or from Indeterminate match neither branch.
        If e.CurrentValue = CheckState.Unchecked And e.NewValue = CheckState.Checked Then   'added a wanted league

            ' ItemFound starts True to mean "not yet in clbSel" and is cleared on any name match,
            ' so a league name is never added twice.
            ItemFound = True
            NI = Me.clbSel.Items.Count
            For i = 1 To NI
                If Me.clbAvl.Items(e.Index).ToString = Me.clbSel.Items(i - 1).ToString Then
                    ItemFound = False
                End If
            Next i
            If ItemFound Then
                Me.clbSel.Items.Add(Me.SelTeams(e.Index).ToString)
            End If
        ElseIf e.CurrentValue = CheckState.Checked And e.NewValue = CheckState.Unchecked Then   'removed a wanted league

            ' AddNum is the 1-based position of the first matching name; zero means the league
            ' isn't in clbSel and nothing is removed.
            AddNum = 0
            NI = Me.clbSel.Items.Count
            For i = 1 To NI
                If Me.clbAvl.Items(e.Index).ToString = Me.clbSel.Items(i - 1).ToString Then
                    AddNum = i
                    Exit For
                End If
            Next i
            If AddNum > 0 Then
                Me.clbSel.Items.Remove(Me.clbSel.Items(AddNum - 1))
            End If
        End If
    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Dim i As Integer
        ' clbSel is emptied first, working from the end so indexes stay valid; the unchecks below
        ' then fire ItemCheck, which finds nothing left to remove.
        i = Me.clbSel.Items.Count
        Do Until i < 1
            Me.clbSel.Items.Remove(Me.clbSel.Items(i - 1))
            i = i - 1
        Loop
        i = Me.clbAvl.Items.Count   'uncheck all leagues
        Do Until i < 1
            Me.clbAvl.SetItemChecked(i - 1, False)
            i = i - 1
        Loop
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim ItemFound As Boolean
        Dim i, j As Integer

        ' Each league is added to clbSel before it is checked, so the ItemCheck raised by
        ' SetItemChecked finds the name already there and does not add it again.
        For i = 1 To Me.clbAvl.Items.Count  'go though avail leagues and add them the the selected 
            ItemFound = True
            For j = 1 To Me.clbSel.Items.Count       'see if this item is already there
                If Me.clbAvl.Items(i - 1) = Me.clbSel.Items(j - 1) Then ItemFound = False
            Next j
            If ItemFound Then
                Me.clbSel.Items.Add(Me.clbAvl.Items(i - 1).ToString, False)
            End If
            Me.clbAvl.SetItemChecked(i - 1, True)
        Next i
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Public Sub AddMultipleTeams(ByVal T As clsTeam, ByVal S As clsSchClub, ByVal L As clsLeague, NickName As String)
        Dim i As Integer
        ' Example: with nudTeams 3 and NickName "Blue", the names are "Blue 1", "Blue 2" and "Blue
        ' 3"; with 1 the nickname is used unchanged. The T argument is replaced by a fresh clsTeam
        ' on each pass.
        For i = 1 To CInt(Me.nudTeams.Value)
            T = New clsTeam
            T.NickName = NickName 'include in case only one team is added
            If Me.nudTeams.Value > 1 Then T.NickName = NickName & " " & i.ToString

            AddTeam(T, S, L, T.NickName)
        Next
    End Sub

    ''' <summary>
    ''' Copies the org unit's ItemID and TextA and the league name onto the team, resolves any
    ''' duplicate, and inserts it.
    ''' </summary>
    Public Sub AddTeam(ByVal T As clsTeam, ByVal S As clsSchClub, ByVal L As clsLeague, NickName As String)
        Dim i As Integer = 0
        T.SchClubID = S.ItemID
        T.SchClubName = S.TextA
        T.League = L.League

        T.NickName = NickName
        ' If ExistsInDBText matches T.TextA, numeric suffixes are appended to the base nickname
        ' until it no longer matches, and a blank nickname becomes "Team" first; e.g. if "Blue" is
        ' taken, it tries "Blue 1", then "Blue 2".
        If T.ExistsInDBText(T.TextA, False) Then
            If NickName.Trim.Length = 0 Then NickName = "Team"
            Do
                i = i + 1
                T.NickName = NickName & " " & i.ToString
            Loop While T.ExistsInDBText(T.TextA, False)
        End If

        ' NNewTeams counts only a True result from AddtoDB, and the summary message reports that
        ' count.
        If T.AddtoDB(False, True) Then NNewTeams += 1
    End Sub

    Public Sub CreateTeams()
        Dim i, j As Integer
        Dim strNickName As String
        Dim strTitle As String = "Add Teams"

        strNickName = Me.txtNickName1.Text
        ' A single new clsLeague is reused, and only its League name is set for each selected
        ' item, which is the only league value AddTeam reads.
        clsGlobals.L = New clsLeague

        ' The total shown to the user is one less than the org unit collection count, times the
        ' number of selected leagues; e.g. 11 entries and 2 leagues gives 20.
        i = (clsGlobals.XSchClubs.oItems.Count - 1) * Me.clbSel.Items.Count

        Msg = "Add Selected League Teams for every " & clsGlobals.DBPrefs.strOrgType
        Msg &= vbCrLf & "(" & i.ToString & " Teams will be Added)"
        If MessageBox.Show(Msg & "?", strTitle & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            NNewTeams = 0
            NPreExisted = 0
            NNewPlayers = 0

            ' Org units with ItemID ≤ 0 are skipped. Each remaining one gets one team per selected
            ' league name, all using the txtNickName1 nickname, and AddTeam handles any clashes.
            For Each DE As DictionaryEntry In clsGlobals.XSchClubs.oItems
                clsGlobals.S = DirectCast(DE.Value, clsSchClub)
                If clsGlobals.S.ItemID > 0 Then
                    For j = 1 To Me.clbSel.Items.Count
                        clsGlobals.T = New clsTeam
                        clsGlobals.L.League = Me.clbSel.Items(j - 1).ToString

                        AddTeam(clsGlobals.T, clsGlobals.S, clsGlobals.L, strNickName)
                    Next
                End If
            Next

            ' After the inserts, the teams are reloaded from the database, the global change flag
            ' is set and frmAll2 rebuilds its teams, so other views show the new rows.
            clsGlobals.XTeams.GetItemsFromDB()
            clsGlobals.blnTeamsChanged = True
            clsGlobals.frmAll2.initTeams()

            Cursor.Current = Cursors.Default

            Msg = NNewTeams.ToString & " Teams Added."
            If NPreExisted > 0 Then
                Msg &= vbCrLf & NPreExisted.ToString & " Teams Already Existed."
            End If
            MessageBox.Show(Msg, "Teams Added.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Public Sub CreateTeams2()            'this version adds the number of teams specified for each org unit
        Dim NTeamsToAdd As Integer
        Dim NewNickname As String    'given nickname
        Dim NewP As String = "Team" 'name to add
        Dim strTitle As String = "Add Teams"

        NewNickname = Me.txtNickName.Text.Trim

        ' Several teams need a nickname, because AddMultipleTeams would otherwise name them only
        ' by a space and a number.
        If Me.nudTeams.Value > 1 And Me.txtNickName.Text.Trim.Length = 0 Then
            MessageBox.Show("When Multiple Teams are added, a Nick Name is needed.  Please enter a Nick Name.")
            Exit Sub
        End If

        Msg = "Add " & Me.nudTeams.Value.ToString & " " & GSubs.SingPlrl(NewP, CInt(Me.nudTeams.Value)) & " for Every " & clsGlobals.DBPrefs.strOrgType & " and League selected."

        ' Example: nudTeams 2 and "All" org units with 5 listed, plus one named league, gives 2 ×
        ' 5 = 10; the minus one removes the "All" entry from each count.
        NTeamsToAdd = CInt(Me.nudTeams.Value)   'add xx teams for every league in the selected org unit

        'multiple by additional TeamTypes
        If Me.cmbSCL.SelectedIndex = 0 Then
            NTeamsToAdd = NTeamsToAdd * (Me.cmbSCL.Items.Count - 1)
        End If
        If Me.cmbLeague.SelectedIndex = 0 Then
            NTeamsToAdd = NTeamsToAdd * (Me.cmbLeague.Items.Count - 1)
        End If

        Msg &= vbCrLf & "(" & NTeamsToAdd.ToString & " Teams will be Added)"
        If MessageBox.Show(Msg & "?", strTitle & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor
            NNewTeams = 0

            ' The two combos give four paths: all or one org unit, times all or one league. Every
            ' pair whose ItemID is positive gets AddMultipleTeams.
            If Me.cmbSCL.SelectedIndex = 0 Then  'Do all Org units
                For Each DE As DictionaryEntry In clsGlobals.XSchClubs.oItems
                    clsGlobals.S = DirectCast(DE.Value, clsSchClub)
                    If clsGlobals.S.ItemID > 0 Then

                        If Me.cmbLeague.SelectedIndex = 0 Then  'do all Leagues for each Org unit
                            For Each DEL As DictionaryEntry In clsGlobals.XLeagues.oItems
                                clsGlobals.L = DirectCast(DEL.Value, clsLeague)

                                If clsGlobals.L.ItemID > 0 Then
                                    AddMultipleTeams(clsGlobals.T, clsGlobals.S, clsGlobals.L, NewNickname)
                                End If
                            Next
                        Else   'Do a specific league for each org unit
                            ' The named league is found by its combo text into clsGlobals.L and is
                            ' used only when its ItemID is positive.
                            clsGlobals.XLeagues.FindItemWithText(Me.cmbLeague.Text, clsGlobals.L)
                            If clsGlobals.L.ItemID > 0 Then
                                AddMultipleTeams(clsGlobals.T, clsGlobals.S, clsGlobals.L, NewNickname)
                            End If
                        End If
                    End If
                Next
            Else   'Do a specific Org unit
                ' The named org unit is found by its combo text into clsGlobals.S, and nothing is
                ' added unless its ItemID is positive.
                clsGlobals.XSchClubs.FindItemWithText(Me.cmbSCL.Text, clsGlobals.S)
                If clsGlobals.S.ItemID > 0 Then
                    If Me.cmbLeague.SelectedIndex = 0 Then  'do all Leagues for each Org unit
                        For Each DEL As DictionaryEntry In clsGlobals.XLeagues.oItems
                            clsGlobals.L = DirectCast(DEL.Value, clsLeague)

                            If clsGlobals.L.ItemID > 0 Then
                                AddMultipleTeams(clsGlobals.T, clsGlobals.S, clsGlobals.L, NewNickname)
                            End If
                        Next
                    Else   'Do a specific league for each org unit
                        clsGlobals.XLeagues.FindItemWithText(Me.cmbLeague.Text, clsGlobals.L)
                        If clsGlobals.L.ItemID > 0 Then
                            AddMultipleTeams(clsGlobals.T, clsGlobals.S, clsGlobals.L, NewNickname)
                        End If
                    End If
                End If
            End If

            clsGlobals.XTeams.GetItemsFromDB()
            clsGlobals.blnTeamsChanged = True
            clsGlobals.frmAll2.initTeams()

            Cursor.Current = Cursors.Default

            Msg = NNewTeams.ToString & " Teams Added."
            MessageBox.Show(Msg, "Teams.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnRemoveChecked_Click(sender As Object, e As EventArgs) Handles btnRemoveChecked.Click
        'if either an avail or selected item is checked, remove the item from both lists
        'just removing it from the selected list is itsown act

        Dim i, j As Integer
        Dim ItemFound As Boolean = False

        ' clbSel is walked from the end so removals don't shift items not yet visited. For a
        ' checked item that also appears in clbAvl, unchecking it there lets ItemCheck remove it;
        ' the direct removal runs only while ItemFound is still False.
        i = Me.clbSel.Items.Count
        Do Until i < 1
            If Me.clbSel.GetItemChecked(i - 1) Then
                j = Me.clbAvl.Items.Count
                Do Until j < 1
                    If Me.clbSel.Items(i - 1).ToString = Me.clbAvl.Items(j - 1).ToString Then
                        ItemFound = True
                        Me.clbAvl.SetItemChecked(j - 1, False)  'uncheck the avaiable list
                        Exit Do
                    End If
                    j -= 1
                Loop
                If Not ItemFound Then
                    Me.clbSel.Items.Remove(Me.clbSel.Items(i - 1))  'remove from selected list
                End If
            End If
            i -= 1
        Loop
    End Sub

    Private Sub btnCreate1_Click(sender As Object, e As EventArgs) Handles btnCreate1.Click
        ' Method 1 needs at least one selected league, or no teams could be created.
        If Me.clbSel.Items.Count = 0 Then
            MessageBox.Show("No Leagues have been selected yet.", "No Leagues Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        CreateTeams()
    End Sub

    Private Sub btnCreate2_Click(sender As Object, e As EventArgs) Handles btnCreate2.Click
        CreateTeams2()
    End Sub

    Private Sub btnOk_Click_1(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Points the help namespace at the global help file and opens that file's keyword index at
        ' the "Create Teams" entry.
        HP.HelpNamespace = clsGlobals.HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Create Teams")
    End Sub

End Class
