' Creates placeholder players for teams the user picks. btnSelectPlayers_Click fills TeamsSel
' through EtSelectTeams and enables the create button. btnCreatePlayers_Click then walks those
' rows and saves nudPlayers3.Value players per team, each named "Player" plus a number, with the
' team's TextA as last name. Afterwards it reloads the player list and refreshes frmAll2. AddTeam
' applies the same naming to a single team and counts teams added or rejected.
Imports ET

Public Class formCreatePlayers
	Dim bHandleCheck As Boolean = True
    Private NNewPlayers As Integer
	Private NNewTeams As Integer
	Private NPreExisted As Integer
	Public SelTeams(clsGlobals.AvlLeagues.Length) As String
	Dim Msg As String = ""
	Public TeamsSel As DataTable
	Public etTs As clsETEleTab = Nothing

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Public Sub AddTeam(T As clsTeam,NPLayers As Integer, bAddPlayers As Boolean)
		' A team that XTeams rejects is counted in NPreExisted, and no players are made for it.
		If XTeams.IsOkToAddtoDB(T, Msg) Then
			If T.AddtoDB(False, True) Then
				NNewTeams += 1
				If bAddPlayers Then
					' Players are numbered from 1 to NPLayers, so zero or less adds none.
					For i As Integer = 1 To NPLayers
						P = New clsPlayer
						P.Team_ID = T.ID
						P.SchClub_ID = T.SchClubID
						P.Firstname = "Player" & i.ToString
						P.Lastname = T.textA
						If P.AddtoDB(False, True) Then NNewPlayers += 1
					Next
				End If
			End If
		Else
			NPreExisted += 1
		End If
	End Sub

    Private Sub btnOk_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Create Teams")
    End Sub

    Private Sub btnCreatePlayers_Click(sender As System.Object, e As System.EventArgs) Handles btnCreatePlayers.Click
        ' The counter is reset on each click, so the message reports only this run.
        NNewPlayers = 0
        Cursor.Current = Cursors.WaitCursor
        Dim row As DataRow
        Dim iRow As Integer
        Dim idx As Integer
        If TeamsSel Is Nothing Then
            MessageBox.Show("No Teams have been created to select yet.", "No Teams Selected")
            Exit Sub
        End If
        For Each row In TeamsSel.Rows
            iRow += 1
            ' iRow counts from 1 and is mapped through etTs.Ise to the team ID; the row object
            ' itself is never read.
            Dim i As Integer = CInt(etTs.ID(etTs.Ise(iRow)))
            Call GetTeam(i, T)
            If T.ID > 0 Then
                Dim NmbrRows As Integer = Convert.ToInt32(nudPlayers3.Value)
                idx = 1
                While idx <= NmbrRows
                    P = New clsPlayer
                    P.Team_ID = T.ID
                    P.SchClub_ID = T.SchClubID
                    Dim jdx As Integer = idx
                    P.FirstName = "Player" & jdx.ToString
                    P.LastName = T.TextA
                    ' A taken name raises the number until it is free. With Player1 and Player2
                    ' present, idx 1 saves Player3, then idx 2 probes up to Player4.
                    While P.ExistsInDBText(P.TextA, False)
                        jdx += 1
                        P.FirstName = "Player" & jdx.ToString
                    End While
                    If P.AddtoDB(False, True) Then NNewPlayers += 1
                    idx += 1
                End While
            End If
        Next
        Cursor.Current = Cursors.Default
        ' The list is reloaded only after all saves finish.
        XPlayers.GetItemsFromDB()
	    blnPlayersChanged = True
        frmAll2.initPlayers()
        Msg = NNewPlayers.ToString & " Players Added."
		MessageBox.Show(Msg, "Players Added.", MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub

	Private Sub btnSelectPlayers_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectPlayers.Click
        ' If the grid shows fewer teams than XTeams.oItems.Count - 1, the user is offered all
        ' teams first.
        If frmAll2.TblTeams.Rows.Count < XTeams.oItems.Count - 1 Then
            If AskYesNoCancel("Currently a Subset of Teams are Displayed." & vbCrLf & vbCrLf & "Select from All Teams?", "Teams to Select from", True) Then
                frmAll2.ShowAllTeams()
            End If
            If blnEECancel Then Exit Sub
        End If
        TeamsSel = EtSelectTeams(etTs,"","Select Teams")
		lblNumberOfTeams.Text = TeamsSel.Rows.Count.ToString
		' The button is only ever enabled here, never disabled.
		If TeamsSel.Rows.Count > 0 Then btnCreatePlayers.Enabled = True
	End Sub

End Class
