' Lets the user view, add, edit and delete the leagues held in XLeagues, one league at a time.
' cmbItems lists a "(new)" entry first and then the leagues in the row order of frmAll2.DGLeagues;
' picking an entry runs LoadItem, which fills the controls and sets curItem. The caption of
' cmdSave ("Add" or "Save") records the mode and drives SaveItem and AskSave. Before navigating,
' closing or opening the list, ChgItem compares the controls with curItem, and AskSave then runs
' ChkSave and SaveItem. After that, change flags are raised, frmAll2 reloads its tables and
' LoadItems rebuilds the list.
Imports System.ComponentModel 'Used for closing and Configure
Imports GenSubs
Public Class formLeagueAddEdit
    Implements BaseItemAddEditForm
    ''' <summary>
    ''' Scratch reference shared by LoadItem, LoadItems, ChgItem and SaveItem, so after any of them
    ''' it holds whatever that method assigned last.
    ''' </summary>
    Private L As clsLeague
    ''' <summary>
    ''' League currently shown in the controls; DeleteItem sets it to Nothing so that LoadItems
    ''' falls back to the first entry.
    ''' </summary>
    Private curItem As clsLeague
    ''' <summary>
    ''' Set by SaveItem when the league name in the control differs from the stored name.
    ''' </summary>
    Private bTextChanged As Boolean
    ''' <summary>
    ''' Passed to Sing to build the wording of the prompts and messages.
    ''' </summary>
    Private MenuType As String = "Leagues"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Position() 'Initialize position of the window.
    End Sub
    Private Sub LeagueAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblRef1Fee.Text = "Default Ref1 Pay"
        lblRef2Fee.Text = "Default Ref2-N Pay"
    End Sub
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Passing False skips the confirmation prompt, but ChkSave validation still runs.
        AskSave(False)
    End Sub

    Private Sub cmbLeagues_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        ' Also fires when code sets SelectedIndex or SelectedItem, as LoadItems, NextItem,
        ' PreviousItem and the ShowItem setter do.
        LoadItem(cmbItems.SelectedItem) 'Load values into controls.
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem() 'Go to the next Item.
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub

    Private Sub LeagueAddEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Position() 'Initialize position of the window.
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub

    Private Sub LeagueAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The instance is reused: closing is cancelled unless gClosing is True, so the same form
        ' and its state survive to the next showing.
        Me.Hide() 'always hide, don't let the form close.
        If gClosing = False Then e.Cancel = True
    End Sub

    Private Sub LeagueAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If ChgItem() = True Then AskSave(True)
        Me.Hide() 'always hide, don't let the form close.
    End Sub

    Private Sub cmbLeagues_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        ' Checked before the list opens, because picking another entry runs LoadItem and
        ' overwrites any unsaved edits in the controls.
        If ChgItem() = True Then AskSave(True)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Leagues")
    End Sub

    ''' <summary>
    ''' Runs every check and appends each failure to Msg, so the user sees all problems in one
    ''' message; returns False if any check fails.
    ''' </summary>
    Public Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean Implements BaseItemAddEditForm.ChkSave
        Msg = ""
        Dim tmp As clsLeague = Nothing
        ChkSave = True
        For Each DE As DictionaryEntry In XLeagues.oItems
            tmp = CType(DE.Value, clsLeague)
            ' ID > 0 skips the placeholder entry; e.g. editing league 5 named "U10" fails if
            ' league 7 is also "U10", because names are compared trimmed.
            If tmp.ID > 0 And tmp.League.Trim = Me.cmbLeague.Text.Trim And tmp.ID <> curItem.ID Then
                Msg &= "League Name must be unique.  This League name is already in use." & vbNewLine
                ChkSave = False
                Exit For
            End If
        Next
        Dim NewVal1 As String = Trim(Me.cmbLeague.Text)
        If XLeagues.FindItemWithText(NewVal1, tmp) = True Then
            ' When adding (curItem.ID = 0) any stored match counts, so one duplicate can add a
            ' second message after the loop's.
            If tmp.ID > 0 And (curItem.ID = 0 Or tmp.ID <> curItem.ID) Then
                Msg &= NewVal1 & " already Exists." & vbNewLine
                ChkSave = False
            End If
        End If
        If Me.cmbLeague.Text.Contains("'") Then
            Msg &= "Names cannot contain single quotes (')." & vbNewLine & "Single quote was removed." & vbNewLine
            ' The quote is stripped in the control itself, so the user sees the corrected name and
            ' a second attempt can pass this check.
            Me.cmbLeague.Text = Me.cmbLeague.Text.Replace("'", "")
            ChkSave = False
        End If
        ' Only tested when every earlier check passed.
        If ChkSave = True And Me.cmbLeague.Text = "(new)" Then
            Msg &= "League cannot be '(new)'."
            ChkSave = False
        End If
        ' These numeric checks keep the CDbl conversions in SaveItem from failing.
        If Not IsNumeric(Me.txtR1Fee.Text) Then
            ChkSave = False
            Msg &= "Ref 1 Fee is not Numeric." & vbNewLine
        End If
        If Not IsNumeric(Me.txtR2Fee.Text) Then
            ChkSave = False
            Msg &= "Other Refs Fee is not Numeric." & vbNewLine
        End If

    End Function

    ''' <summary>
    ''' Uses the caption of cmdSave to choose the mode: "Add" builds a new clsLeague, and any other
    ''' caption updates curItem in place.
    ''' </summary>
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        SaveItem = False
        Dim OldVal As String = ""
        Dim NewVal As String = ""
        If Me.cmdSave.Text = "Add" Then curItem = New clsLeague
        L = curItem
        bTextChanged = False
        ' The old name is kept so that teams still filed under it can be moved to the new name.
        If L.League <> Me.cmbLeague.Text Then
            bTextChanged = True
            OldVal = L.League
            NewVal = Me.cmbLeague.Text
        End If
        L.League = Me.cmbLeague.Text
        L.Ref1Fee = CDbl(Me.txtR1Fee.Text)
        L.Ref2Fee = CDbl(Me.txtR2Fee.Text)

        If Me.cmdSave.Text = "Save" Then
            L.SavetoDB()
            ' A rename reaches teams, games and assignments, so all of those flags are raised and
            ' every table is reloaded; a fee-only edit reloads just the leagues.
            If bTextChanged = True Then 'Change all Team types 
                ChgAllTeamTypesinChp(OldVal, NewVal)
                blnLeaguesChanged = True
                blnGamesChanged = True
                blnAsssChanged = True

                frmAll2.InitItemsTables() 'Reload Tables and info
            Else
                blnLeaguesChanged = True
                frmAll2.initLeagues() 'Reload Table and info
            End If
            Me.SB.Panels(0).Text = L.Text & " saved."
            System.Windows.Forms.MessageBox.Show(L.Text & " saved.", "League Saved", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        Else
            L.AddtoDB(False, True)
            XLeagues.oAdd(L)
            ' Points curItem back at the entry that LoadItems lists first as "(new)", so the form
            ' returns to a blank entry after an add.
            curItem = XLeagues.oItems.Item(0)
            blnLeaguesChanged = True
            frmAll2.initLeagues() 'Reload Table and info
            Me.SB.Panels(0).Text = L.Text & " added."
            System.Windows.Forms.MessageBox.Show(L.Text & " added.", "League Added", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End If
        ' Rebuilds cmbItems and reselects curItem when it is still listed.
        LoadItems()
        SaveItem = True
    End Function


    ''' <summary>
    ''' Moves every saved team (ItemID &gt; 0) filed under strFrom to strTo, saving each one; e.g.
    ''' renaming "U10" to "U10 Boys" updates all teams with League "U10".
    ''' </summary>
    Public Sub ChgAllTeamTypesinChp(ByVal strFrom As String, ByVal strTo As String)
        For Each DE As DictionaryEntry In XTeams.oItems
            T = CType(DE.Value, clsTeam)
            If T.ItemID > 0 And T.League = strFrom Then
                T.League = strTo
                T.SavetoDB()
                blnTeamsChanged = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fees are compared as strings formatted to two decimals, so typing "25" over a stored 25
    ''' ("25.00") counts as a change.
    ''' </summary>
    Public Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        L = curItem
        ChgItem = False

        'If cmbame is (new) - then it did not change.
        If Me.cmbLeague.Text = "(new)" Then
            ChgItem = False
        Else
            'any changes?  Check all fields.
            If L.League <> Me.cmbLeague.Text Then ChgItem = True
            If FormatNumber(L.Ref1Fee, 2) <> Me.txtR1Fee.Text Then ChgItem = True
            If FormatNumber(L.Ref2Fee, 2) <> Me.txtR2Fee.Text Then ChgItem = True
        End If
    End Function


    ''' <summary>
    ''' Finds the entry whose Text equals Name by scanning XLeagues, copies its fields into the
    ''' controls and makes it curItem.
    ''' </summary>
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        For Each DE As DictionaryEntry In XLeagues.oItems
            L = CType(DE.Value, clsLeague)
            If L.Text = Name Then Exit For
        Next
        Me.cmbLeague.Text = L.League
        Me.txtR1Fee.Text = FormatNumber(L.Ref1Fee, 2)
        Me.txtR2Fee.Text = FormatNumber(L.Ref2Fee, 2)
        curItem = L 'Item displayed, make it current 
        ' The placeholder switches the form to add mode and replaces its stored fees with the
        ' defaults from DBPrefs.
        If L.League = "(new)" Then
            Me.cmdSave.Text = "Add"
            Me.ToolTip1.SetToolTip(Me.cmdSave, "Add this League")
            Me.SB.Panels(0).Text = "Add " & curItem.Text
            Me.txtR1Fee.Text = FormatNumber(DBPrefs.DefHRFee, 2)
            Me.txtR2Fee.Text = FormatNumber(DBPrefs.DefRefFee, 2)

        Else
            Me.cmdSave.Text = "Save"
            Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this League")
            ' The count excludes the "(new)" row; e.g. the third league of four shows "(3/4)".
            Me.SB.Panels(0).Text = "Edit: " & curItem.Text & " (" & Me.cmbItems.SelectedIndex & "/" & Me.cmbItems.Items.Count - 1 & ")"
        End If
    End Sub


    ''' <summary>
    ''' Lists "(new)" first, then only the leagues whose ItemID matches the first cell of a
    ''' frmAll2.DGLeagues row, in grid order; bInGrid records which leagues were listed.
    ''' </summary>
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        'Clear out the combo box
        For Each DE As DictionaryEntry In XLeagues.oItems
            L = CType(DE.Value, clsLeague)
            L.bInGrid = False 'No longer visible in Grid.
        Next
        Me.cmbItems.Items.Clear()
        Me.cmbItems.Items.Add(XLeagues.oItems.Item(0).Text) 'Add row=0 (new) data to the List.

        Dim ID As Integer
        For Each DGR As DataGridViewRow In frmAll2.DGLeagues.Rows
            ID = DGR.Cells(0).Value
            For Each DE As DictionaryEntry In XLeagues.oItems
                L = CType(DE.Value, clsLeague)
                If L.ItemID = ID Then 'Found it
                    L.bInGrid = True 'Visible, maybe use to refresh.
                    cmbItems.Items.Add(L.Text)
                    Exit For
                End If
            Next
        Next
        If curItem Is Nothing Or Me.cmbItems.Items.Count <= 1 Then
            Me.cmbItems.SelectedIndex = 0 'Go to the first item in the list.
        Else
            L = curItem
            ' A match at index 0 is the placeholder itself, so only matches past it keep the
            ' current selection.
            If Me.cmbItems.FindStringExact(curItem.Text) > 0 Then
                Me.cmbItems.SelectedItem = curItem.Text
            Else
                Me.cmbItems.SelectedIndex = 0 'Go to the first item in the list.
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the name suggestions in this order: "(new)", then the sorted distinct names from team
    ''' types and leagues for the current Chp_ID, then every entry of AvlLeagues.
    ''' </summary>
    Public Sub LoadLeagues()
        'Preload Unique leagues to Choose from. 
        Me.cmbLeague.Items.Clear()
        Me.cmbLeague.Items.Add("(new)") 'Add row=0 (new) data to the List.
        Me.cmbLeague.SelectedIndex = 0
        sql = "Select Distinct TeamType as League from RS_Teams where Chp_ID=" & Chp_ID.ToString _
         & " Union Select Distinct League from RS_Leagues where Chp_ID=" & Chp_ID.ToString _
            & " order by League Asc "
        Dr = dbo.GenGetReader(sql)
        Do While Dr.Read
            tmp = CStr(Dr("League"))
            Me.cmbLeague.Items.Add(tmp)
        Loop
        Dr.Close() 'Close the reader
        Dr.Dispose()
        For i = 0 To AvlLeagues.Length - 1
            Me.cmbLeague.Items.Add(AvlLeagues(i))
        Next
    End Sub
    ''' <summary>
    ''' Prepares the form before it is shown: fills the item list, the name suggestions, the button
    ''' layout and the help file.
    ''' </summary>
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        LoadItems()
        LoadLeagues()
        Position()
        HP.HelpNamespace = HelpFile
    End Sub

    Private Sub Position()
        ' Places the button group three button-heights above the bottom edge and centres it
        ' horizontally, using integer division.
        grpBtn.Top = ClientSize.Height - (cmdSave.Height * 3)
        grpBtn.Left = (ClientSize.Width - grpBtn.Width) \ 2
    End Sub

    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        ' curItem is set to Nothing after removal so that LoadItems selects the first entry; a
        ' deleted league can affect games and assignments, so all tables are reloaded.
        XLeagues.Remove(curItem.ID)
        curItem = Nothing
        blnLeaguesChanged = True
        blnGamesChanged = True
        blnAsssChanged = True
        frmAll2.InitItemsTables() 'Reload Tables and info
        LoadItems()
    End Sub

    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        ' With prompting on, answering No returns False without validating or saving; the prompt
        ' wording depends on the mode.
        If bAskSave = True Then
            If Me.cmdSave.Text = "Save" Then
                If MessageBox.Show("Save the changes to " & curItem.Text & "?", "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                    AskSave = False
                    Exit Function
                End If
            Else
                If MessageBox.Show("Add the " & Sing(MenuType) & ": " & Me.cmbLeague.Text & "?", "Add the " & Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                    AskSave = False
                    Exit Function
                End If
            End If
        End If

        Dim bNotifyAsk As Boolean
        If ChkSave(Msg, bNotifyAsk) = True Then
            'Check which way to go; 
            If SaveItem() = True Then
                ' After an add, selection goes back to the "(new)" entry, ready for another
                ' league.
                If Me.cmdSave.Text = "Add" Then
                    Me.cmbItems.SelectedIndex = 0 'Get back to the top of the list.
                End If
                AskSave = True
            Else
                AskSave = False
            End If
        Else
            MessageBox.Show(Sing(MenuType) & " cannot be Saved: " & vbNewLine & Msg, Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            AskSave = False
        End If
    End Function

    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        ' ItemID 0 is the "(new)" placeholder; for any other league, IsOkToRemoveFromDB decides
        ' whether DeleteItem runs.
        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If curItem.IsOkToRemoveFromDB(True) = True Then DeleteItem()
        End If
    End Sub

    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        ' Offers to save pending edits before leaving the current item; the move happens whatever
        ' the answer.
        If ChgItem() = True Then AskSave(True)
        If Me.cmbItems.SelectedIndex < (Me.cmbItems.Items.Count - 1) Then
            Me.cmbItems.SelectedIndex += 1
            LoadItem(Me.cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub

    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        ' Same save check as NextItem, then steps back unless the first entry is already selected.
        If ChgItem() = True Then AskSave(True)
        If Me.cmbItems.SelectedIndex > 0 Then
            Me.cmbItems.SelectedIndex -= 1
            LoadItem(Me.cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub

    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            ShowItem = curItem.ItemID
        End Get
        Set(ByVal Value As Integer)
            ' The setter takes a key into XLeagues.oItems; when that item is already selected, no
            ' SelectedIndexChanged event fires, so LoadItem is called directly.
            curItem = CType(XLeagues.oItems.Item(Value), clsLeague)
            If Me.cmbItems.SelectedItem <> curItem.Text Then
                Me.cmbItems.SelectedItem = curItem.Text 'Will fire an event.
            Else
                LoadItem(curItem.Text)
            End If
        End Set
    End Property

    Private Sub cmbSchClub_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub pbAddress1_Click(sender As Object, e As EventArgs)
        Try 'Start map search in a browser.
            Dim gAddr As String = "https://maps.google.com?q=" & Me.txtR1Fee.Text
            StartProcess(gAddr)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
