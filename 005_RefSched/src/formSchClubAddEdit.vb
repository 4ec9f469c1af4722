' Provides the add/edit/delete form for the school/club records held in clsGlobals.XSchClubs. The
' combo box lists the key-0 entry first, then every row of frmAll2's DGSchClubs grid, and picking
' an entry copies that record's fields into the text boxes through LoadItem. A save runs AskSave,
' then ChkSave (validation that also cleans the text in place), then SaveItem, which updates or
' adds the record, refreshes frmAll2 and rebuilds the list. curItem is the record on screen, and
' ChgItem compares it with the boxes before navigation, dropdown or close. The field S is a
' scratch reference that several methods reassign, so what ChgItemAddr and SetBlocks read depends
' on which method assigned it last.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports GenSubs.GSubs
Public Class formSchClubAddEdit
	Inherits System.Windows.Forms.Form
	Implements BaseItemAddEditForm

	''' <summary>
	''' Scratch record reference: ChgItem, LoadItem, LoadItems and SaveItem reassign it, and
	''' ChgItemAddr and SetBlocks read whatever was assigned last.
	''' </summary>
	Private S As clsSchClub
	''' <summary>
	''' Record currently shown; LoadItem and ShowItem set it, the add path resets it to the key-0
	''' entry, and DeleteItem clears it.
	''' </summary>
	Private curItem As clsSchClub
	''' <summary>
	''' Load replaces this with the configured plural org-type text; Sing turns it into the singular
	''' word used in prompts.
	''' </summary>
	Private MenuType As String = "School/Clubs"
	Dim bTextChanged As Boolean
	''' <summary>
	''' Set by ChgItemAddr; SaveItem uses it to recompute distances and to choose the wider refresh.
	''' </summary>
	Dim bChgItemAddr As Boolean = False
	''' <summary>
	''' Passed to EtBlockRefs by SetBlocks; stays Nothing unless the caller assigns it.
	''' </summary>
	Public et As ET.clsETEleTab = Nothing

	''' <summary>
	''' Captions and tooltips are built from the org-type preferences, so the wording follows the
	''' configured term rather than the fixed "School/Clubs".
	''' </summary>
	Private Sub SchClubAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Position()

		btnBlocks.Visible = clsGlobals.DBPrefs.bAllowBlocks
		MenuType = clsGlobals.DBPrefs.strOrgTypes
		Text = clsGlobals.DBPrefs.strOrgTypes & " - Add, Edit, Delete"
		Label21.Text = clsGlobals.DBPrefs.strOrgType & ":"
		Label11.Text = clsGlobals.DBPrefs.strOrgType & " Type:"
		ToolTip1.SetToolTip(cmbItems, "Select the " & clsGlobals.DBPrefs.strOrgType & " to Edit, or (new) to Add.")
		ToolTip1.SetToolTip(txtName, clsGlobals.DBPrefs.strOrgType & " Name")
		ToolTip1.SetToolTip(txtPhone, clsGlobals.DBPrefs.strOrgType & " Phone Number")

		ToolTip1.SetToolTip(cmdNext, "Next " & clsGlobals.DBPrefs.strOrgType)
		ToolTip1.SetToolTip(cmdPrevious, "Previous " & clsGlobals.DBPrefs.strOrgType)
		ToolTip1.SetToolTip(cmdDelete, "Delete this " & clsGlobals.DBPrefs.strOrgType)
        ToolTip1.SetToolTip(cmdSave, "Save this " & clsGlobals.DBPrefs.strOrgType & " info")
        ToolTip1.SetToolTip(grpAddress, clsGlobals.DBPrefs.strOrgType & " Address")

        HP.HelpNamespace = clsGlobals.HelpFile

    End Sub

    ''' <summary>
    ''' Passing False skips the yes/no prompt, but ChkSave validation still runs.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        AskSave(False)
    End Sub

    ''' <summary>
    ''' Also fires when LoadItems, NextItem, PreviousItem or ShowItem change the selection in code,
    ''' so the boxes reload on those changes too.
    ''' </summary>
    Private Sub cmbSchClubs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        LoadItem(CStr(cmbItems.SelectedItem))
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub

    Private Sub SchClubAddEdit_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Position()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub

    ''' <summary>
    ''' Cancelling keeps the form instance for reuse, so it is only hidden unless the application is
    ''' shutting down.
    ''' </summary>
    Private Sub SchClubAddEdit_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Hide()
        If Not clsGlobals.gClosing Then eventArgs.Cancel = True
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Offers a save only when ChgItem finds an edit; the form hides even if the user declines
        ' or validation fails.
        If ChgItem() Then AskSave(True)
        Me.Hide()
    End Sub

    Private Sub cmbItems_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        ' Asks before the list opens, because the selection change that follows would overwrite
        ' the edited boxes.
        If ChgItem() Then AskSave(True)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = clsGlobals.HelpFile
        ' The help keyword is always "School/Clubs", whatever org-type term is configured.
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, CStr("School/Clubs"))
    End Sub

    Private Sub Position()
        ' Keeps the button group near the bottom: its top is the client height minus three
        ' save-button heights, and it is centred, e.g. client width 400 and group width 300 gives
        ' left 50.
        grpBtn.Top = Me.ClientSize.Height - (cmdSave.Height * 3)
        grpBtn.Left = (Me.ClientSize.Width - grpBtn.Width) \ 2
    End Sub
    ''' <summary>
    ''' Compares each field of curItem with its box and returns True on any difference. A name box
    ''' reading "(new)" returns False, so an untouched new entry never prompts. curItem must already
    ''' be loaded, and S is left pointing at it.
    ''' </summary>
    Private Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        S = curItem
        ChgItem = False
        If txtName.Text = "(new)" Then Return False
        If S.Name <> txtName.Text Then ChgItem = True
        If S.StreetAddr <> txtStreetAddr.Text Then ChgItem = True
        If S.City <> txtCity.Text Then ChgItem = True
        If S.State <> txtState.Text Then ChgItem = True
        If S.Zip <> txtZip.Text Then ChgItem = True
        If S.Phone <> txtPhone.Text Then ChgItem = True
        If S.ADFirstName <> txtADFirstName.Text Then ChgItem = True
        If S.ADLastName <> txtADLastName.Text Then ChgItem = True
        If S.ADPhone <> txtADPhone.Text Then ChgItem = True
        If S.ADCellPhone <> txtADCellPhone.Text Then ChgItem = True
        If S.Email <> txtEmail.Text Then ChgItem = True
        If S.SchClubType <> txtSchoolType.Text Then ChgItem = True
        If S.Password <> txtPassword.Text Then ChgItem = True
    End Function
    Sub Setup() Implements BaseItemAddEditForm.Setup
        LoadItems()
    End Sub
    ''' <summary>
    ''' Collects every problem into Msg instead of stopping at the first. The cleanups rewrite the
    ''' boxes but still fail the check, so the user sees what changed and the next save can pass
    ''' with the cleaned text.
    ''' </summary>
    Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean Implements BaseItemAddEditForm.ChkSave
        Dim S As clsSchClub
        Dim bOK As Boolean = True
        Msg = ""
        Dim c As String = txtName.Text
        Dim sItem As String
        ' A name match counts as a duplicate while adding (ItemID 0), or for a saved item when the
        ' matched record's ID differs from curItem.ItemID; the local S hides the field S.
        If clsGlobals.XSchClubs.FindItemWithText(c, S) AndAlso (curItem.ItemID = 0 Or (curItem.ID > 0 And S.ID > 0 And S.ID <> curItem.ItemID)) Then
            Msg = Msg & c & " already Exists." & vbCrLf
            bOK = False
        End If
        If txtName.Text.Contains("'") Then
            Msg = Msg & "Names cannot contain single quotes (')." & vbCrLf & "Single quote was removed." & vbCrLf
            txtName.Text = txtName.Text.Replace("'", "")
            bOK = False
        End If
        ' Both characters become hyphens, e.g. "North:South;East" becomes "North-South-East".
        If txtName.Text.Contains(":") Or txtName.Text.Contains(";") Then
            Msg = Msg & "Names cannot contain colons (:) or semi-colon(;)." & vbCrLf & "Colon,Semi-colon was changed to a hyphen." & vbCrLf
            txtName.Text = txtName.Text.Replace(":", "-")
            txtName.Text = txtName.Text.Replace(";", "-")
            bOK = False
        End If
        If txtADFirstName.Text.Contains("'") Or txtADLastName.Text.Contains("'") Then
            Msg = Msg & "Names cannot contain single quotes (')." & vbCrLf & "Single quote was removed." & vbCrLf
            txtADFirstName.Text = txtADFirstName.Text.Replace("'", "")
            txtADLastName.Text = txtADLastName.Text.Replace("'", "")
            bOK = False
        End If

        ' Built as "Last, First", e.g. "Smith, Jo". With both names blank it is ", ", which
        ' CheckUniqueNameX lets pass.
        sItem = txtADLastName.Text & ", " & txtADFirstName.Text
        ' The AD's "Last, First" must not match any ref, coach or other AD who has an internet
        ' password.
        If Not CheckUniqueNameX(sItem, "A") Then
            bOK = False
            Msg = Msg & "Username '" & sItem & "' with Internet Passwords must be unique across All ADs." & vbCrLf
        End If
        If bOK = True And txtName.Text = "(new)" Then
            ' Msg is replaced, not appended to, but this is reached only when every earlier check
            ' passed, so nothing is lost.
            Msg = "Name cannot be '(new)'." & vbCrLf
            bOK = False
        End If
        ChkSave = bOK
    End Function
    ''' <summary>
    ''' Checks one table picked by UserType (R refs, C coaches, A ADs, P players) for another row in
    ''' this Chp_ID with the same lowercased "Last, First", leaving out the row whose ID equals
    ''' curItem.ID.
    ''' </summary>
    Function CheckUniqueName(ByRef Username As String, ByVal UserType As String) As Boolean
        Dim bOK As Boolean
        Dim sSQL As String
        Dim sSQL1 As String = ""
        Dim sSQL2 As String = ""
        Dim d As Date
        ' Two blank names build ", ", which trims to "," and is never treated as a clash.
        If Username.Trim = "," Then Return True
        If UserType = "R" Then
            sSQL1 = "Select Ref_ID from RS_Refs "
            ' Quotes in the name are doubled so it stays a single SQL string literal.
            sSQL2 = "Where " & clsGlobals.Dbo.SqlLower & "(Lastname + ', ' + Firstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & clsGlobals.Chp_ID.ToString & " and Ref_ID<>" & curItem.ID.ToString
        ElseIf UserType = "C" Then
            sSQL1 = "Select Team_ID from RS_Teams "
            sSQL2 = "Where " & clsGlobals.Dbo.SqlLower & "(CoachLastname + ', ' + CoachFirstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & clsGlobals.Chp_ID.ToString & " and Team_ID<>" & curItem.ID.ToString
        ElseIf UserType = "A" Then
            sSQL1 = "Select SchClub_ID from RS_SchClubs "
            sSQL2 = "Where " & clsGlobals.Dbo.SqlLower & "(ADLastname + ', ' + ADFirstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & clsGlobals.Chp_ID.ToString & " and SchClub_ID<>" & curItem.ID.ToString
        ElseIf UserType = "P" Then
            sSQL1 = "Select Player_ID from RS_Players "
            sSQL2 = "Where " & clsGlobals.Dbo.SqlLower & "(Lastname + ', ' + Firstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & clsGlobals.Chp_ID.ToString & " and Player_ID<>" & curItem.ID.ToString
        End If
        sSQL = sSQL1 & sSQL2
        Dim oDT As DataTable = clsGlobals.Dbo.GetTab(sSQL, "Items")
        If oDT.Rows.Count > 0 Then
            bOK = False
        Else
            bOK = True
        End If
        CheckUniqueName = bOK
    End Function
    ''' <summary>
    ''' Checks the AD name across refs, coaches and ADs, in that order, and returns False on the
    ''' first match. When this record has no password it returns True at once, since only login
    ''' holders must be unique. Only rows whose InternetPassword is non-blank after null-to-'' and
    ''' RTrim count.
    ''' </summary>
    Function CheckUniqueNameX(ByRef Username As String, ByVal UserType As String) As Boolean
        Dim bOK As Boolean
        Dim sSQL As String
        Dim sSQL1 As String = ""
        Dim sSQL2 As String = ""
        Dim d As Date
        If Username.Trim = "," Or txtPassword.Text.Length = 0 Then Return True
        sSQL1 = "Select Ref_ID from RS_Refs "
        ' Lowering both sides makes the match case-insensitive, e.g. "Smith, Jo" matches a stored
        ' "SMITH" and "JO".
        sSQL2 = "Where " & clsGlobals.Dbo.SqlLower & "(Lastname + ', ' + Firstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & clsGlobals.Chp_ID.ToString & " and RTrim(" & clsGlobals.Dbo.SqlNvl("InternetPassword", "''") & ")<>'' "
        If UserType = "R" Then
            ' The own-record exclusion is added only to the table matching UserType; for "A" the
            ' AD query below skips this club's own row.
            sSQL2 &= " and Ref_ID<>" & curItem.ID.ToString
        End If
        sSQL = sSQL1 & sSQL2
        Dim oDT As DataTable = clsGlobals.Dbo.GetTab(sSQL, "Ref")
        If oDT.Rows.Count > 0 Then
            bOK = False
            Return False
        End If
        sSQL1 = "Select Team_ID from RS_Teams "
        sSQL2 = "Where " & clsGlobals.Dbo.SqlLower & "(CoachLastname + ', ' + CoachFirstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & clsGlobals.Chp_ID.ToString & " and RTrim(" & clsGlobals.Dbo.SqlNvl("InternetPassword", "''") & ")<>'' "
        If UserType = "C" Then
            sSQL2 &= " and Team_ID<>" & curItem.ID.ToString
        End If
        sSQL = sSQL1 & sSQL2
        oDT = clsGlobals.Dbo.GetTab(sSQL, "Coach")
        If oDT.Rows.Count > 0 Then
            bOK = False
            Return False
        End If

        sSQL1 = "Select SchClub_ID from RS_SchClubs "
        sSQL2 = "Where " & clsGlobals.Dbo.SqlLower & "(ADLastname + ', ' + ADFirstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & clsGlobals.Chp_ID.ToString & " and RTrim(" & clsGlobals.Dbo.SqlNvl("InternetPassword", "''") & ")<>'' "
        If UserType = "A" Then
            sSQL2 &= " and SchClub_ID<>" & curItem.ID.ToString
        End If
        sSQL = sSQL1 & sSQL2
        oDT = clsGlobals.Dbo.GetTab(sSQL, "AD")
        If oDT.Rows.Count > 0 Then
            bOK = False
            Return False
        End If

        Return True
    End Function
	''' <summary>
	''' Looks the name up in XSchClubs and copies its fields into the boxes; the name is expected to
	''' exist in the collection, since the lookup result is not checked.
	''' </summary>
	Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
		clsGlobals.XSchClubs.FindItemWithText(Name, S)
        txtName.Text = S.Name
        txtStreetAddr.Text = S.StreetAddr
        txtCity.Text = S.City
        txtState.Text = S.State
        txtZip.Text = S.Zip
        txtPhone.Text = S.Phone
        txtADFirstName.Text = S.ADFirstName
        txtADLastName.Text = S.ADLastName
        txtADPhone.Text = S.ADPhone
        txtADCellPhone.Text = S.ADCellPhone
        txtEmail.Text = S.Email
        txtSchoolType.Text = S.SchClubType
        txtPassword.Text = S.Password
		' A login date more than 100 years before now is shown as "None"; otherwise it is shown as
		' the preferred date format plus a 12-hour time.
		lblLastLogin.Text = CStr(IIf(S.LastLoginDate < Now.AddYears(-100), "None", S.LastLoginDate.ToString(clsGlobals.Pref.Display_mmddyy_Date) & " " & S.LastLoginDate.ToString("hh:mm tt")))
		lblRefsBlocked.Text = ""
		curItem = S
		' A "(new)" record switches the form to Add mode. The state box defaults to the gState
		' preference, which ChgItem ignores because the name is still "(new)".
		If S.Name = "(new)" Then
			cmdSave.Text = "Add"
			ToolTip1.SetToolTip(cmdSave, "Add this " & clsGlobals.DBPrefs.strOrgType)
			SB.Panels(0).Text = "Add " & curItem.Text
			txtState.Text = clsGlobals.DBPrefs.gState
		Else
			cmdSave.Text = "Save"
			ToolTip1.SetToolTip(cmdSave, "Save this " & clsGlobals.DBPrefs.strOrgType)
			' Shows the position as index over count minus one, e.g. the third club with ten
			' listed after the key-0 entry reads "(3/10)".
			SB.Panels(0).Text = "Edit: " & curItem.Text & " (" & cmbItems.SelectedIndex & "/" & cmbItems.Items.Count - 1 & ")"
		End If
	End Sub
	Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
		' Clears bInGrid on every record first, so afterwards it marks exactly the records the
		' grid shows.
		For Each de As DictionaryEntry In clsGlobals.XSchClubs.oItems
			S = de.Value
			S.bInGrid = False
		Next
		Dim iRow As Integer
        cmbItems.Items.Clear()
        ' Index 0 always holds the key-0 entry, which Next/Previous bounds, the status numbering
        ' and the post-add reset rely on.
        cmbItems.Items.Add(clsGlobals.XSchClubs.oItems(0).Text)
        For Each dr As DataGridViewRow In clsGlobals.frmAll2.DGSchClubs.Rows
            ' Cell 0 of each grid row holds the record's key in oItems, so the list follows the
            ' grid's current row order.
            iRow = CInt(dr.Cells(0).Value)
            S = clsGlobals.XSchClubs.oItems(iRow)
            S.bInGrid = True
            cmbItems.Items.Add(S.Text)
        Next
        If curItem Is Nothing Or cmbItems.Items.Count <= 1 Then
            cmbItems.SelectedIndex = 0
        Else
            S = clsGlobals.XSchClubs.oItems(curItem.ItemID)
            ' Only a match above index 0 is reselected; not found (-1), e.g. after a delete, falls
            ' back to the key-0 entry.
            If cmbItems.FindStringExact(curItem.Text) > 0 Then
                cmbItems.SelectedItem = curItem.Text
            Else
                cmbItems.SelectedIndex = 0
            End If
        End If
        ' These change flags are raised on every reload, whatever actually changed.
        clsGlobals.blnSchClubsChanged = True
        clsGlobals.blnTeamsChanged = True
        clsGlobals.blnSitesChanged = True
        clsGlobals.blnGamesChanged = True
        clsGlobals.blnAsssChanged = True
    End Sub
    Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        ' Add mode starts from a fresh clsSchClub, so the key-0 entry itself is never filled in.
        If cmdSave.Text = "Add" Then curItem = New clsSchClub
		S = curItem
		bTextChanged = False
		If S.Name <> txtName.Text Then bTextChanged = True
		' Must run before the fields are copied, because it compares S's old address with the
		' boxes.
		ChgItemAddr()
		S.Name = txtName.Text
		S.StreetAddr = txtStreetAddr.Text
		S.City = txtCity.Text
		S.State = txtState.Text
		S.Zip = txtZip.Text
		S.Phone = txtPhone.Text
		S.ADFirstName = txtADFirstName.Text
		S.ADLastName = txtADLastName.Text
		S.ADPhone = txtADPhone.Text
		S.ADCellPhone = txtADCellPhone.Text
		S.Email = txtEmail.Text
		S.SchClubType = txtSchoolType.Text
		S.Password = txtPassword.Text
		If cmdSave.Text = "Save" Then

            S.SavetoDB()

            ' An address change recomputes the stored distance/time data for this org's ID.
            If bChgItemAddr Then clsGlobals.XAsss.UpdateDistTimeOrg(S.ID)
            ' A name or address change rebuilds all of frmAll2's item tables; other edits refresh
            ' only the school/club list.
            If bTextChanged Or bChgItemAddr Then
                clsGlobals.blnSchClubsChanged = True
                clsGlobals.blnTeamsChanged = True
                clsGlobals.blnGamesChanged = True
                clsGlobals.blnAsssChanged = True
                clsGlobals.frmAll2.InitItemsTables()
            Else
                clsGlobals.blnSchClubsChanged = True
                clsGlobals.frmAll2.initSchClubs()
            End If
            SB.Panels(0).Text = S.Text & " saved."
			MessageBox.Show(S.Text & " saved.", clsGlobals.DBPrefs.strOrgType & " Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
			' Adding is allowed when not limited, or while the count is at most LimMax, e.g.
			' LimMax 5 allows at count 5 and refuses at 6.
			If Not clsGlobals.bLimitedVersion Or clsGlobals.XSchClubs.oItems.Count <= clsGlobals.XSchClubs.LimMax Then
				S.AddtoDB(False, True)
				clsGlobals.XSchClubs.oAdd(S)
                ' Pointing curItem at the key-0 entry makes LoadItems select index 0, ready for
                ' another add.
                curItem = clsGlobals.XSchClubs.oItems(0)
                clsGlobals.blnSchClubsChanged = True
				clsGlobals.frmAll2.initSchClubs()
				SB.Panels(0).Text = S.Text & " added."
				MessageBox.Show(S.Text & " added.", clsGlobals.DBPrefs.strOrgType & " Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Else
				If clsGlobals.bLimitedVersion Then MessageBox.Show("Maximum School/Clubs allowed in the Limited version: " & clsGlobals.XSchClubs.LimMax.ToString, "Limited Version Maximum School/Clubs Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If
        End If


        LoadItems()
        ' Returns True on every path, including the refused add.
        Return (True)
    End Function
    ''' <summary>
    ''' Returns True, and sets bLocChg, when the location of a saved record (ID above 0) changes
    ''' from a non-blank OldLoc and some game whose home team belongs to this club is at OldLoc. It
    ''' overwrites clsGlobals.G and clsGlobals.T while scanning.
    ''' </summary>
    Function CheckLocRecode(ByVal S As clsSchClub, ByVal OldLoc As String, ByVal NewLoc As String, ByRef bLocChg As Boolean) As Boolean
        bLocChg = False
        If S.ID > 0 And OldLoc.Trim.Length > 0 Then
            If OldLoc <> NewLoc Then
                For Each de As DictionaryEntry In clsGlobals.XGames.oItems
                    clsGlobals.G = de.Value
                    clsGlobals.XTeams.FindItemWithID(clsGlobals.G.Home_ID, clsGlobals.T)
                    If clsGlobals.T.SchClubID = S.ID And clsGlobals.G.GameSite = OldLoc Then
                        bLocChg = True
                        Return True
                    End If
                Next
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Compares S, not curItem, with the address boxes; SaveItem sets S to curItem before calling
    ''' it.
    ''' </summary>
    Function ChgItemAddr() As Boolean
        bChgItemAddr = False
        If S.StreetAddr <> txtStreetAddr.Text Then bChgItemAddr = True
        If S.City <> txtCity.Text Then bChgItemAddr = True
        If S.State <> txtState.Text Then bChgItemAddr = True
        If S.Zip <> txtZip.Text Then bChgItemAddr = True
        ChgItemAddr = bChgItemAddr
    End Function
	Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        ' With curItem cleared, LoadItems falls back to selecting index 0.
        clsGlobals.XSchClubs.Remove(curItem.ID)
        curItem = Nothing
        clsGlobals.blnSchClubsChanged = True
        clsGlobals.frmAll2.initSchClubs()
        LoadItems()
    End Sub
    ''' <summary>
    ''' With bAskSave True, a Yes/No prompt worded for Save or Add mode comes first, and No returns
    ''' False without validating. Validation messages pass through the shared clsGlobals.Msg.
    ''' </summary>
    Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        If bAskSave Then
            Dim ReplyYN As Boolean
            If cmdSave.Text = "Save" Then
                ReplyYN = MessageBox.Show("Save the changes to " & curItem.Text & "?", "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            Else
                ReplyYN = MessageBox.Show("Add the " & Sing(MenuType) & ": " & txtName.Text & "?", "Add the " & Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            End If
            If Not ReplyYN Then
                Return False
            End If
        End If
		If ChkSave(clsGlobals.Msg, False) Then
			If SaveItem() Then
				' After an add, reselecting index 0 reloads the blank entry for the next one.
				If cmdSave.Text = "Add" Then cmbItems.SelectedIndex = 0
				Return True
			Else
				Return False
			End If
		Else
			MessageBox.Show(Sing(MenuType) & " cannot be Saved: " & vbCrLf & clsGlobals.Msg, Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Return False
		End If
	End Function
	Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
		' ItemID 0 is the entry used for adding and has nothing to delete.
		If curItem.ItemID = 0 Then
			MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Exit Sub
		End If
		' IsOkToRemoveFromDB decides whether the delete goes ahead.
		If curItem.IsOkToRemoveFromDB(True) Then
			DeleteItem()
		End If
	End Sub
	Sub NextItem() Implements BaseItemAddEditForm.NextItem
		' A declined or failed save does not stop the move, so the edits on screen are dropped.
		If ChgItem() Then AskSave(True)
		If cmbItems.SelectedIndex < cmbItems.Items.Count - 1 Then
			cmbItems.SelectedIndex += 1
			' Setting the index already raised SelectedIndexChanged, so the record is loaded a
			' second time here.
			LoadItem(cmbItems.Text)
		Else
			MessageBox.Show("That's the last one.")
		End If
	End Sub
	Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
		If ChgItem() Then AskSave(True)
		If cmbItems.SelectedIndex > 0 Then
			cmbItems.SelectedIndex -= 1
			LoadItem(cmbItems.Text)
		Else
			MessageBox.Show("That's the first one.")
		End If
	End Sub
	''' <summary>
	''' Shows the record at a given key. If the combo already shows that text, setting SelectedItem
	''' would raise no event, so LoadItem is called directly.
	''' </summary>
	Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
		Set(ByVal Value As Integer)
			curItem = clsGlobals.XSchClubs.oItems(Value)
			If cmbItems.SelectedItem <> curItem.Text Then
				cmbItems.SelectedItem = curItem.Text
			Else
                LoadItem(curItem.Text)
            End If
        End Set
        Get
            ShowItem = curItem.ItemID
        End Get
    End Property

    Private Sub pbAddress1_Click(sender As Object, e As EventArgs) Handles pbAddress1.Click
        ' The map search text includes the club name ahead of the street address.
        Dim sURL As String = MapsUrl(Address())
        clsGlobals.StartProcess(sURL)
    End Sub

    Private Sub btnBlocks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBlocks.Click
        ' Subject 1 with type 1 is the "Refs"/"Blocked" pair.
        SetBlocks("Refs", "Blocked", 1, 1)
    End Sub
    ''' <summary>
    ''' Reads this AD's block rows (UserType 'A', Ref_DID = S.DID) in Block_Order and hands them to
    ''' EtBlockRefs for editing. Nothing back means no change. Otherwise the rows are rewritten and
    ''' games and assignments reloaded. S must hold the shown record, as it does after LoadItem.
    ''' </summary>
    Sub SetBlocks(ByVal strBlockSubject As String, ByVal strBlockType As String, ByVal IBlockSubject As Integer, ByVal IBlockType As Integer)
        Dim ltBlockOrder As Integer = 0
        lblRefsBlocked.Text = ""
        Dim iSubjectID As Integer
        Dim rowCount As Integer
        clsGlobals.Sql = "Select * From RS_Blocks Where Chp_ID=" & clsGlobals.Chp_ID.ToString & " And UserType='A'  And Ref_DID=" & S.DID.ToString & " And Block_Subject=" & IBlockSubject.ToString & " And Block_Type=" & IBlockType.ToString & " Order by Block_Order Asc"

        Dim oDT As DataTable = clsGlobals.Dbo.GetTab(clsGlobals.Sql, strBlockSubject & strBlockType)

        Dim dtBlock As DataTable = clsGlobals.EtBlockRefs(et, strBlockSubject & " " & strBlockType, oDT, "RID")
        If dtBlock Is Nothing Then
            rowCount = 0
            lblRefsBlocked.Text = strBlockSubject & " Set as " & strBlockType & " unchanged."
        Else
            rowCount = dtBlock.Rows.Count
            ' The delete filters on subject only, so rows of every block type for this subject go
            ' before the reinsert.
            clsGlobals.Sql = "Delete From RS_Blocks Where Chp_ID=" & clsGlobals.Chp_ID.ToString & " And UserType='A'  And Ref_DID=" & S.DID.ToString & " And Block_Subject=" & IBlockSubject.ToString
            clsGlobals.Dbo.GenNonQuerySql(clsGlobals.Sql)
            For Each drBlock As DataRow In dtBlock.Rows
                ' Block_Order is renumbered 1, 2, 3… in the row order EtBlockRefs returned.
                ltBlockOrder += 1
                iSubjectID = CInt(drBlock("RID"))
                clsGlobals.Sql = "Insert into RS_Blocks (UserType,Ref_DID,Chp_ID,Block_DID,Block_Subject,Block_Type, Block_Order ) values ('A'," & S.DID.ToString & "," & clsGlobals.Chp_ID.ToString & "," & iSubjectID.ToString & "," & IBlockSubject.ToString & "," & IBlockType.ToString & ", " & ltBlockOrder.ToString & ")"
                clsGlobals.Dbo.GenNonQuerySql(clsGlobals.Sql)
            Next drBlock
            clsGlobals.XGames.GetItemsFromDB()
            clsGlobals.XAsss.GetItemsFromDB()
            lblRefsBlocked.Text = rowCount.ToString & " " & strBlockSubject &
                " Set as " & strBlockType & "."
        End If

        ' Runs on both paths, including the unchanged one.
        clsGlobals.frmAll2.InitTables()
    End Sub

    Function Address() As String
        ' Builds "Name Street City, State Zip" from the boxes, so unsaved edits are what the map
        ' shows.
        Return txtName.Text & " " & txtStreetAddr.Text & " " & txtCity.Text & ", " & txtState.Text & " " & txtZip.Text
    End Function
End Class
