' Runs the add/edit form for refs, which is hidden rather than closed so it can be reused. Setup
' and LoadItems fill the picker combo with a "(new)" entry plus the refs shown in the main form's
' ref grid. Choosing an entry runs LoadItem, which copies the ref into the controls, the calendar
' and the unavailable-days list. Unavailable days are kept as text lines in that list; before a
' range is added, CheckIfGames offers to take the ref off any clashing games. Saving goes through
' AskSave, then ChkSave (validation), then SaveItem (write the fields back and persist), and ends
' by calling LoadItems again.
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports GenSubs

Public Class formRefAddEdit
    Implements BaseItemAddEditForm
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Calls Position after InitializeComponent, once the button group and the other controls
    ''' exist, so the buttons start out placed.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Position()
    End Sub


#End Region

#Region " Global Vars "
    ''' <summary>
    ''' Working ref that the form reads from and writes to. LoadItem, LoadItems and SaveItem all
    ''' reassign it, so ChgItem and ChgItemAddr compare against whichever ref was set last.
    ''' </summary>
    Private R As clsRef
    ''' <summary>
    ''' The ref being shown. An ItemID of 0 marks the "(new)" entry, and the delete, availability
    ''' and picture handlers refuse to act while it is shown.
    ''' </summary>
    Private curItem As clsRef
    ''' <summary>
    ''' Day cursor for calUA_DateSelected, which walks it from the start to the end of the calendar
    ''' selection.
    ''' </summary>
    Dim dy As Date
    ''' <summary>
    ''' Set when the unavailable-days list is edited. ChgItem treats it as a change, and SaveItem
    ''' rebuilds R.UnAvailableDays from the list only when it is set.
    ''' </summary>
    Private bDaysChanged As Boolean
    Private bGamesRemoved As Boolean
    ''' <summary>
    ''' Set by RemoveFromGames when an update fails and read by CheckIfGames right after the call,
    ''' so a failed removal blocks the unavailable-day add.
    ''' </summary>
    Private bRemoveFailed As Boolean
    Private bCancel As Boolean
    ''' <summary>
    ''' Set around the AskSave calls from Close and DropDown. Inside AskSave the parameter of the
    ''' same name hides this field.
    ''' </summary>
    Private bAskSave As Boolean
    ''' <summary>
    ''' Set by SaveItem when the first or last name differs from the stored ref; it chooses the
    ''' wider refresh after a save.
    ''' </summary>
    Private bTextChanged As Boolean
    ''' <summary>
    ''' Result of the last ChgItemAddr call. SaveItem reads it after the address fields are copied,
    ''' to decide whether to refresh distances and tables.
    ''' </summary>
    Private bChgItemAddr As Boolean = False
    ''' <summary>
    ''' Plural menu name; GSubs.Sing turns it into the singular used in the add, delete and save
    ''' messages.
    ''' </summary>
    Private MenuType As String = "Refs"
#End Region

    ''' <summary>
    ''' On load, places the buttons, shows the Blocks button only when the preference allows it, and
    ''' points the help provider at the help file.
    ''' </summary>
    Private Sub RefAddEdit_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load

        Position()

        Me.btnBlocks.Visible = DBPrefs.bAllowBlocks

        HP.HelpNamespace = HelpFile

    End Sub
    ''' <summary>
    ''' Saves without a confirmation prompt, because AskSave(False) goes straight to validation.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) _
        Handles cmdSave.Click

        'save the info
        AskSave(False)

    End Sub
    ''' <summary>
    ''' Runs every time the selected index changes, including changes made in code by LoadItems,
    ''' NextItem, PreviousItem and ShowItem.
    ''' </summary>
    Private Sub cmbRefs_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles cmbItems.SelectedIndexChanged

        'the chosen ref was changed, load the new data
        LoadItem(CStr(cmbItems.SelectedItem))

    End Sub
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) _
        Handles cmdNext.Click

        'get the next ref
        NextItem()

    End Sub
    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) _
        Handles cmdPrevious.Click

        'get the previous ref
        PreviousItem()

    End Sub
    ''' <summary>
    ''' Keeps the button group centred along the bottom edge as the form is resized.
    ''' </summary>
    Private Sub RefAddEdit_Resize(sender As Object, e As EventArgs) _
        Handles MyBase.Resize

        Position()

    End Sub
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) _
        Handles cmdDelete.Click

        'delete the current item
        ChkDelete()

    End Sub
    ''' <summary>
    ''' Hides the form and cancels the close unless the global closing flag is set, so the same
    ''' instance keeps its state and can be shown again.
    ''' </summary>
    Private Sub RefAddEdit_Closing(sender As Object, e As CancelEventArgs) _
        Handles MyBase.Closing
        Me.Hide()
        'closes
        If gClosing = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Marks the whole calendar selection as unavailable for full days. The ref must already be
    ''' saved, and the games check must pass before anything is bolded or listed.
    ''' </summary>
    Private Sub btnUnAvailable_Click(sender As Object, e As EventArgs) _
        Handles btnUnAvailable.Click

        'add to un avail
        Dim UADay As New clsUADay

        ' The "(new)" entry has no database ID to hang availability on. Answering Yes only runs
        ' the save, so the user has to click again to add the days.
        If curItem.ItemID = 0 Then
            If MessageBox.Show("This Ref's info must be saved before Availability can be set." + vbCrLf + "Do you want to save this Ref's info now?", "Ref Info has not been added to Database.", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                Me.cmdSave.PerformClick()
            End If
            Return
        End If

        ' The flag is set before the games check, so a refused check still leaves the day set
        ' marked as changed.
        bDaysChanged = True
        bGamesRemoved = False
        ' For a full-day entry, dtStart and dtEnd both hold the first date; the date range is what
        ' carries the span.
        UADay.dtUADate = Me.calUA.SelectionRange.Start
        UADay.dtUADateEnd = Me.calUA.SelectionRange.End
        UADay.dtStart = UADay.dtUADate
        UADay.dtEnd = UADay.dtUADate
        UADay.IPartialDay = 0

        ' A selection of the 3rd through the 5th gives an end later than the start, so IMultiDay
        ' becomes 1, and intMultiDay is 2, so the bolding loop covers three days.
        If (UADay.dtUADateEnd > UADay.dtUADate) Then
            UADay.IMultiDay = 1
        End If
        Dim intMultiDay As Integer = (UADay.dtUADateEnd - UADay.dtUADate).Days
        'chk for games
        If Me.CheckIfGames(UADay) Then
            ' The loop runs from 0 to the day difference inclusive, so a single-day selection
            ' still bolds its one date.
            For i = 0 To intMultiDay
                Me.calUA.AddBoldedDate(UADay.dtUADate.AddDays(i))
            Next
            'add the Unavailable times
            Me.InsertUADay(UADay, True)

            ' UpdateBoldedDates repaints the calendar; the AddBoldedDate calls above do not show
            ' until it runs.
            Me.calUA.UpdateBoldedDates()
        End If

    End Sub
    ''' <summary>
    ''' Adds the text for one unavailable-day entry to the list. It rejects entries already covered
    ''' by an existing one and removes existing entries the new one covers. It inserts the new entry
    ''' after the last earlier entry, walking from the bottom of the list. When bNotifyUD is set,
    ''' rejections are reported with a message box.
    ''' </summary>
    Public Sub InsertUADay(ByRef UADay As clsUADay, ByVal bNotifyUD As Boolean)
        'adds the UADay text to the lbox and handles overlaps
        Dim ctext As String = ""
        Dim U As String
        Dim i, ii As Integer
        Dim bNotDone As Boolean = False
        Dim uaD2 As clsUADay

        ' The text form is both what the list shows and what GetUADate parses back, so equal text
        ' means the same entry.
        ctext = UADay.ToText
        'shouldn't be able to add an existing ua date
        If Me.lbUnavlDays.Items.Contains(ctext) Then
            If bNotifyUD Then MessageBox.Show(ctext + " Is already Unavailable.  No need to add that.")
            Exit Sub
        End If

        'remove duplicate ua dates
        For i = Me.lbUnavlDays.Items.Count - 1 To 0 Step -1
            ' Walks from the bottom so that RemoveAt below does not shift the entries still to be
            ' visited.
            U = Me.lbUnavlDays.Items(i)
            uaD2 = New clsUADay
            ' Each list line is parsed back into a clsUADay so the dates and times can be
            ' compared.
            uaD2.GetUADate(U)
            'determine if were eliminating the date range
            If uaD2.dtUADate <= UADay.dtUADate And uaD2.dtUADateEnd >= UADay.dtUADateEnd Then
                'determine if the existing uaD is already an uaD
                If uaD2.IPartialDay = 0 Or (UADay.IPartialDay = 1 And uaD2.dtStart <= UADay.dtStart And uaD2.dtEnd >= UADay.dtEnd) Then
                    ' Reached when the existing entry's dates enclose the new ones and it is a
                    ' full day, or when both are partial and its times enclose the new times. The
                    ' new entry adds nothing.
                    If bNotifyUD Then MessageBox.Show(ctext + " Is already an Unavailable Date Range.  No need to add that.")
                    Exit Sub
                ElseIf (UADay.IPartialDay = 1 And uaD2.IPartialDay = 1) Then
                    ' A multi-day partial entry keeps its times on the first day only. Shifting
                    ' them by each day offset tests the new window against every day of the range:
                    ' for a 09:00-12:00 range over three days, offset 2 checks the third day's
                    ' 09:00-12:00.
                    If uaD2.IMultiDay = 1 Then
                        For ii = 0 To (uaD2.dtUADateEnd - uaD2.dtUADate).Days
                            If uaD2.dtStart.AddDays(ii) <= UADay.dtStart And uaD2.dtEnd.AddDays(ii) >= UADay.dtEnd Then
                                If bNotifyUD Then MessageBox.Show(ctext + " is already an Unavailable Date Range.  No need to add that.")
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
            'determine if were eliminating either the current uaD 
            ' and/or we want to add an overlapping date range
            If (uaD2.dtUADate >= UADay.dtUADate And uaD2.dtUADateEnd <= UADay.dtUADateEnd) _
            AndAlso (UADay.IPartialDay = 0 Or (uaD2.IPartialDay = 1 And uaD2.dtStart >= UADay.dtStart And uaD2.dtEnd <= UADay.dtEnd)) Then
                ' Drops an existing entry whose dates lie inside the new range, when the new entry
                ' is a full day or the existing one is partial with times inside the new window.
                Me.lbUnavlDays.Items.RemoveAt(i)
            End If
            If Not bNotDone Then
                ' The insert point is chosen by date for a full-day entry and by start time for a
                ' partial one. For a list holding day 1 and day 5, adding day 3 skips day 5 and
                ' inserts after day 1.
                If (UADay.IPartialDay = 0 And uaD2.dtUADate < UADay.dtUADate) _
                    Or (UADay.IPartialDay = 1 And uaD2.dtStart < UADay.dtStart) Then
                    Me.lbUnavlDays.Items.Insert(i + 1, ctext)
                    ' Once inserted, no later iteration inserts again. If no earlier entry was
                    ' found, the line after the loop puts the new entry at the top.
                    bNotDone = True
                End If
            End If
        Next
        'the over lap removal might put the current inside the extents of another, and vice versa
        ' in that case, insert and handle overlaps
        If (Not bNotDone) Then Me.lbUnavlDays.Items.Insert(0, ctext)

    End Sub
    Private Sub btnAvail_Click(sender As Object, e As EventArgs) _
        Handles btnAvail.Click

        'remove from un avail

    End Sub
    Private Sub btnClear_Click(sender As Object, e As EventArgs) _
        Handles btnClear.Click

        ' Clears the calendar bolding and the list only. The database changes when the next save
        ' rebuilds the unavailable days from the now empty list.
        If MessageBox.Show("Remove all Unavailable Days for " + curItem.Text + "?", "Remove all Unavailable Days?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Me.calUA.RemoveAllBoldedDates()
            Me.calUA.UpdateBoldedDates()
            Me.lbUnavlDays.Items.Clear()
            bDaysChanged = True
        End If

    End Sub
    Private Sub RefAddEdit_Activated(sender As Object, e As EventArgs) _
        Handles MyBase.Activated

    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) _
        Handles cmdClose.Click
        ' When something changed, the user is asked before closing; the form is hidden whatever
        ' the answer or the save result.
        If Me.ChgItem Then
            'if changes have been made, ask to save, close if no or cancel
            bAskSave = True
            AskSave(True)
            bAskSave = False
        End If
        Me.Hide()
    End Sub
    Private Sub cmbRefs_DropDown(sender As Object, e As EventArgs) _
        Handles cmbItems.DropDown
        ' Opening the picker list gives a chance to save pending edits before another ref is
        ' chosen and LoadItem overwrites the controls.
        If Me.ChgItem Then
            'if changes have been made, ask to save, close if no or cancel
            bAskSave = True
            AskSave(True)
            bAskSave = False
        End If

    End Sub
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) _
        Handles btnHelp.Click

        HP.HelpNamespace = HelpFile

        ' Opens the help file's keyword index at the "Refs" keyword.
        System.Windows.Forms.Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Refs")

    End Sub

    ''' <summary>
    ''' Must run before the form is shown. LoadItems selects an entry, which loads it into the
    ''' controls, and the date pickers then take the display format from the preferences.
    ''' </summary>
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        'sets up the form to load the first item, BEFORE showing form
        LoadItems()

        'format the dates
        Me.dateStart.CustomFormat = Pref.Display_mmddyy_Date
        ' The tooltip shows the active date format so the expected entry order is visible.
        Me.ToolTip1.SetToolTip(Me.dateStart, "Ref's Start Date - " & Pref.Display_mmddyy_Date)

        Me.dateBirth.CustomFormat = Pref.Display_mmddyy_Date
        Me.ToolTip1.SetToolTip(Me.dateBirth, "Ref's Birth Date - " & Pref.Display_mmddyy_Date)

    End Sub

    ''' <summary>
    ''' Validates the form and returns False with the reasons in Msg when anything fails. Checks run
    ''' in order and add their messages one after another, so several problems can be reported at
    ''' once. bNotifyAsk is not read or set here.
    ''' </summary>
    Public Function ChkSave(ByRef Msg As String, ByRef bNotifyAsk As Boolean) As Boolean Implements BaseItemAddEditForm.ChkSave
        'returns false if anything is invalid
        'else creates the msg to display the changes
        ChkSave = True
        ' Filled by FindItemWithText below with any ref whose display text matches the edited
        ' name; it is a local and does not touch the field R.
        Dim R As clsRef = Nothing
        Msg = ""

        'check if there are conflicts in the Unavailable days with games
        Dim UADay As clsUADay

        'for each un avail day, chk for games
        For i = 0 To Me.lbUnavlDays.Items.Count - 1
            UADay = New clsUADay
            ' Every listed unavailable day is checked against the ref's games again. The user can
            ' be asked once more to remove games, and the loop stops at the first range that is
            ' refused or fails.
            UADay.GetUADate(Me.lbUnavlDays.Items(i).ToString)
            If Not Me.CheckIfGames(UADay) Then
                ChkSave = False
                Msg = Msg & Me.txtFirstname.Text & " " & Me.txtLastname.Text & " has games scheduled on some selected Unavailable days." & vbCrLf
                Msg = Msg & "Change his Unavailable days or his Scheduled Games to make these changes." & vbCrLf
                Msg = Msg & vbCrLf
                Msg = Msg & "These changes were not written to the database." & vbCrLf
                Msg = Msg & vbCrLf
                Exit For
            End If
        Next

        'the Ref sheet info
        If ChkSave Then
            ' "(new)" is the marker name of the blank entry; LoadItem uses it to switch the form
            ' into Add mode, so a saved ref cannot keep it.
            If Me.txtFirstname.Text.ToLower = "(new)" Then Msg = Msg & "Firstname cannot be '(new)'." & vbCrLf & vbCrLf : ChkSave = False
        End If

        'clean up the names
        If Me.txtFirstname.Text.Contains("'") Or Me.txtLastname.Text.Contains("'") Then
            ' The quotes are stripped from the text boxes right away but the save still fails, so
            ' the user sees the cleaned names before saving again.
            Msg = Msg & "Names cannot contain single quotes ('). " & vbCrLf & "Single quote was removed." & vbCrLf
            Me.txtFirstname.Text = Me.txtFirstname.Text.Replace("'", "")
            Me.txtLastname.Text = Me.txtLastname.Text.Replace("'", "")
            ChkSave = False
        End If

        ' Display text is built as "Last, First"; that is the key FindItemWithText matches on.
        Dim strTmp As String = Me.txtLastname.Text & ", " & Me.txtFirstname.Text
        'chk for dup
        If XRefs.FindItemWithText(strTmp, R) Then
            ' With And binding tighter than Or, a match counts as a duplicate when the form is
            ' adding, or when the match is a different saved ref from the one being edited.
            If Me.curItem.ItemID = 0 Or Me.curItem.ID > 0 And R.ID > 0 And R.ID <> Me.curItem.ItemID Then
                Msg = Msg & strTmp & " already Exists." & vbCrLf
                ChkSave = False
            End If
        End If

        'chk for uniqueness
        Dim username As String

        username = Me.txtLastname.Text & ", " & Me.txtFirstname.Text
        ' The "R" type restricts the uniqueness query to the refs table and excludes the current
        ' ref's own row.
        If Not CheckUniqueName(username, "R") Then
            ChkSave = False
            Msg = Msg & "Username '" & username & "' with Internet Passwords must be unique across All Refs." & vbCrLf
        End If

        ' Each character of strPasswordChk is tested against the password, then the first name,
        ' then the last name. The loop stops at the first hit, so only one of these messages is
        ' added.
        For i = 0 To strPasswordChk.Length - 1
            If Me.txtPassword.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                ChkSave = False
                Msg = Msg & "Password cannot contain any one of the following characters: " + strPasswordChk & vbCrLf
                Exit For
            ElseIf Me.txtFirstname.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                ChkSave = False
                Msg = Msg & "FirstName cannot contain any one of the following characters: " + strPasswordChk & vbCrLf
                Exit For
            ElseIf Me.txtLastname.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                ChkSave = False
                Msg = Msg & "Lastname cannot contain any one of the following characters: " + strPasswordChk & vbCrLf
                Exit For
            End If
        Next

        ' Fees and meetings are checked here so SaveItem's conversions get numeric text; the line
        ' tests reject only the fields that fail.
        If Not IsNumeric(txtFeesOwed.Text) Then ChkSave = False : Msg = Msg & "Fees Owed is not Numeric." & vbCrLf
        If Not IsNumeric(txtFeesDue.Text) Then ChkSave = False : Msg = Msg & "Fees Due is not Numeric." & vbCrLf
        If Not IsNumeric(txtMeetingsAttended.Text) Then ChkSave = False : Msg = Msg & "Meetings Attended is not Numeric." & vbCrLf


        ' Only warns about future games that start before the earliest available time. Its result
        ' does not affect the value ChkSave returns.
        CheckIfGamesBeforeAvailTime(Me.dtTimeAvailable.Text)
    End Function

    ''' <summary>
    ''' Returns False when another record of the given user type in the current Chp_ID has the same
    ''' "Last, First" name, ignoring case. The ID of the shown item is excluded from the query.
    ''' </summary>
    Public Function CheckUniqueName(ByRef Username As String, ByVal UserType As String) As Boolean
        'UserType = "R" = Ref, "A" = Assigner, "C" = Coach, "P" = Player

        Dim strSql, strSQLSel, StrSQLWhere As String
        Dim dt As DataTable

        strSQLSel = ""
        StrSQLWhere = ""

        ' Both names blank give the text ", ", which trims to ",", and that is treated as unique
        ' without a query.
        If Username.Trim = "," Then
            CheckUniqueName = True
            Exit Function
        End If

        If UserType = "R" Then
            strSQLSel = "Select Ref_ID from RS_Refs "
            ' The name is lowered on both sides and single quotes are doubled so the value fits
            ' inside the SQL string literal.
            StrSQLWhere = "Where " & Dbo.SqlLower() & "(Lastname + ', ' + Firstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & Chp_ID.ToString & " and Ref_ID<>" & Me.curItem.ID.ToString
        ElseIf UserType = "C" Then
            strSQLSel = "Select Team_ID from RS_Teams "
            StrSQLWhere = "Where " & Dbo.SqlLower() & "(CoachLastname + ', ' + CoachFirstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & Chp_ID.ToString & " and Team_ID<>" & Me.curItem.ID.ToString
        ElseIf UserType = "A" Then
            strSQLSel = "Select SchClub_ID from RS_SchClubs "
            StrSQLWhere = "Where " & Dbo.SqlLower() & "(ADLastname + ', ' + ADFirstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & Chp_ID.ToString & " and SchClub_ID<>" & Me.curItem.ID.ToString
        ElseIf UserType = "P" Then
            strSQLSel = "Select Player_ID from RS_Players "
            StrSQLWhere = "Where " & Dbo.SqlLower() & "(Lastname + ', ' + Firstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & Chp_ID.ToString & " and Player_ID<>" & Me.curItem.ID.ToString
        End If

        'check if name already exists for the given user type
        strSql = strSQLSel & StrSQLWhere

        ' Any returned row means the name is taken.
        dt = Dbo.GetTab(strSql, "Items")
        If dt.Rows.Count > 0 Then
            CheckUniqueName = False
        Else
            CheckUniqueName = True
        End If

    End Function
    ''' <summary>
    ''' Checks that a name used together with an internet password is unique across refs, coach
    ''' names on teams and AD names on school clubs. Only records with a non-blank password count,
    ''' and the shown item's own row is excluded for its own type.
    ''' </summary>
    Public Function CheckUniqueNameX(ByRef Username As String, ByVal UserType As String) As Boolean

        Dim strSQL, strSQLSel, StrSQLWhere As String
        Dim dt As DataTable

        'UserType = "R" = Ref, "A" = Assigner, "C" = Coach

        If Username.Trim = "," Or Me.txtPassword.Text.Length = 0 Then
            ' Passes without a query when both names are blank or the form has no password
            ' entered, since the rule only covers password holders.
            CheckUniqueNameX = True
            Exit Function
        End If

        'for all table types, check if name already exists in the refs or coach or a schclub
        strSQLSel = "Select Ref_ID from RS_Refs "
        ' The Nvl wrapper turns a null password into an empty string, so RTrim(...)<>'' keeps only
        ' rows with a real password.
        StrSQLWhere = "Where " & Dbo.SqlLower() & "(Lastname + ', ' + Firstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & Chp_ID.ToString & " and RTrim(" & Dbo.SqlNvl("InternetPassword", "''") & ")<>'' "
        If UserType = "R" Then
            StrSQLWhere = StrSQLWhere & " and Ref_ID<>" & Me.curItem.ID.ToString
        End If
        strSQL = strSQLSel & StrSQLWhere

        ' The tables are checked one after another, and each later query runs only when the
        ' earlier one found nothing.
        dt = Dbo.GetTab(strSQL, "Ref")
        If dt.Rows.Count > 0 Then
            CheckUniqueNameX = False
        Else

            strSQLSel = "Select Team_ID from RS_Teams "
            StrSQLWhere = "Where " & Dbo.SqlLower() & "(CoachLastname + ', ' + CoachFirstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & Chp_ID.ToString & " and RTrim(" & Dbo.SqlNvl("InternetPassword", "''") & ")<>'' "
            If UserType = "C" Then
                StrSQLWhere = StrSQLWhere & " and Team_ID<>" & Me.curItem.ID.ToString
            End If

            strSQL = strSQLSel & StrSQLWhere
            dt = Dbo.GetTab(strSQL, "Coach")

            If dt.Rows.Count > 0 Then
                CheckUniqueNameX = False
            Else

                strSQLSel = "Select SchClub_ID from RS_SchClubs "
                StrSQLWhere = "Where " & Dbo.SqlLower() & "(ADLastname + ', ' + ADFirstname) = '" & Username.ToLower.Replace("'", "''") & "' and Chp_ID=" & Chp_ID.ToString & " and RTrim(" & Dbo.SqlNvl("InternetPassword", "''") & ")<>'' "
                If UserType = "A" Then
                    StrSQLWhere = StrSQLWhere & " and SchClub_ID<>" & Me.curItem.ID.ToString
                End If

                strSQL = strSQLSel & StrSQLWhere
                dt = Dbo.GetTab(strSQL, "AD")

                If dt.Rows.Count > 0 Then
                    CheckUniqueNameX = False
                Else
                    CheckUniqueNameX = True
                End If
            End If
        End If

    End Function
    ''' <summary>
    ''' Copies the controls into the ref and persists it: an update in Save mode, an insert in Add
    ''' mode. It then refreshes the shared tables and reloads the picker. It returns False only when
    ''' the fee or meeting numbers fail to convert.
    ''' </summary>
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        ' In Add mode a fresh clsRef is filled instead of the "(new)" placeholder, so the
        ' placeholder stays blank for the next add.
        If Me.cmdSave.Text = "Add" Then
            curItem = New clsRef
        End If
        R = curItem
        bTextChanged = False

        ' The names are compared before being overwritten, because afterwards they would always
        ' match.
        If R.Firstname <> Me.txtFirstname.Text Or R.Lastname <> Me.txtLastname.Text Then
            bTextChanged = True
        End If

        ' Must run before the address fields are copied. It compares R with the text boxes, and
        ' after the copy they would be equal, leaving bChgItemAddr always False.
        ChgItemAddr()

        'update the properties
        'the Ref sheet info
        R.Firstname = Me.txtFirstname.Text
        R.Lastname = Me.txtLastname.Text
        R.StreetAddr = Me.txtStreetAddr.Text
        R.City = Me.txtCity.Text
        R.State = Me.txtState.Text
        R.Zip = Me.txtZip.Text
        R.HomePhone = Me.txtHomePhone.Text
        R.WorkPhone = Me.txtWorkPhone.Text
        R.CellPhone = Me.txtCellPhone.Text
        R.Email = Me.txtEmail.Text
        R.AltEmail = Me.txtAltEmail.Text
        R.StartDate = Me.dateStart.Value
        R.BirthDate = Me.dateBirth.Value

        ' Flags are stored as "Y"/"N" strings, starting at "N" and switched on by the check box.
        R.ActiveFlag = "N"
        If Me.chkActive.Checked = True Then R.ActiveFlag = "Y"
        R.Clss = Me.txtClass.Text
        R.DuesPaid = "N"
        If Me.chkDuesPaid.Checked = True Then R.DuesPaid = "Y"

        ' CDbl throws on text that is not numeric; the save is abandoned with the conversion
        ' message.
        Try
            R.FeesOwed = CDbl(Me.txtFeesOwed.Text)
        Catch ex As Exception
            MessageBox.Show("Fees Owed must be only numeric." + vbCrLf + ex.Message, "Fees Owed conversion.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Try
            R.FeesDue = CDbl(Me.txtFeesDue.Text)
        Catch ex As Exception
            MessageBox.Show("Fees Due must be only numeric." + vbCrLf + ex.Message, "Fees Due conversion.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        ' IsNumeric guards Convert.ToInt32. Text that IsNumeric accepts but ToInt32 cannot parse,
        ' such as a decimal, would still throw.
        R.MeetingsAttended = 0
        If IsNumeric(Me.txtMeetingsAttended.Text) Then
            R.MeetingsAttended = Convert.ToInt32(Me.txtMeetingsAttended.Text)
        Else
            MessageBox.Show("Number of Meetings Attended must be only numeric.", "Meetings Attended conversion.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        R.RulesIntAttended = "N"
        If Me.chkRulesIntAttended.Checked = True Then R.RulesIntAttended = "Y"
        ' Stored as 1 to 4 from the radio buttons; LoadItem maps the numbers back.
        R.InternetDisplayPrivilege = Me.GetScreenDisplay_Priv
        R.Password = Me.txtPassword.Text
        R.TimeAvailable = Me.dtTimeAvailable.Text

        If bDaysChanged Then
            ' The stored days are replaced as a whole by re-parsing every list line, so the list
            ' is the only source of truth for unavailability.
            R.UnAvailableDays.Clear()
            Dim UADay As clsUADay
            For i = 0 To Me.lbUnavlDays.Items.Count - 1
                UADay = New clsUADay
                UADay.GetUADate(Me.lbUnavlDays.Items(i).ToString)
                R.UnAvailableDays.Add(UADay)
            Next
        End If

        If Me.cmdSave.Text = "Save" Then
            'Cursor change
            Me.Cursor = Cursors.WaitCursor
            ' The wait cursor is shown only around this database write and the table refresh that
            ' follows.
            R.SavetoDB()
            ' A changed address triggers UpdateDistTime for this ref's ID.
            If Me.bChgItemAddr Then
                XAsss.UpdateDistTime(R.ID)
            End If
            If Me.bTextChanged Or Me.bChgItemAddr Then
                'broadcast a blst changed message so all forms that show a blst can change
                blnRefsChanged = True
                blnGamesChanged = True
                blnAsssChanged = True
                ' A name or address change can appear in games and assignments, so every item
                ' table is rebuilt; otherwise only the refs data is refreshed.
                frmAll2.InitItemsTables()
            Else
                blnRefsChanged = True
                frmAll2.initRefs()
            End If
            'Cursor change
            Me.Cursor = Cursors.Default

            Me.SB.Panels(0).Text = R.Text + " saved."
            MessageBox.Show(R.Text + " saved.", "Ref Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            'check the limited version max on adding
            If Not bLimitedVersion Or XRefs.oItems.Count <= XRefs.LimMax Then
                ' The record is inserted and added to XRefs. curItem then points at entry 0, the
                ' "(new)" placeholder, so the form is ready for the next add.
                R.AddtoDB(False, True)
                XRefs.oAdd(R)
                Me.curItem = XRefs.oItems(0)
                blnRefsChanged = True
                frmAll2.initRefs()
                Me.SB.Panels(0).Text = R.Text + " added."
                MessageBox.Show(R.Text + " added.", "Ref Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf bLimitedVersion Then
                'limited versions cannot add more than the allowed max
                MessageBox.Show("Maximum Refs allowed in the Limited version: " + XRefs.LimMax.ToString, "Limited Version Maximum Refs Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' Rebuilds the picker so a new or renamed ref shows its current text and the selection is
        ' restored.
        LoadItems()

        Return True
    End Function
    ''' <summary>
    ''' Looks up the ref by its display text and fills every control, the calendar and the
    ''' unavailable-days list from it. It sets curItem and switches the Save button between Add and
    ''' Save according to whether the entry is the "(new)" placeholder.
    ''' </summary>
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        Dim sw As String = ""
        Dim UADay As clsUADay

        'load the ref 
        XRefs.FindItemWithText(Name, R)

        'the ref sheet
        Me.txtFirstname.Text = R.Firstname
        ' The lookup result is used without a check, so Name must be text present in XRefs, as
        ' every entry in the picker is.
        Me.txtLastname.Text = R.Lastname
        Me.txtStreetAddr.Text = R.StreetAddr
        Me.txtCity.Text = R.City
        Me.txtState.Text = R.State
        Me.txtZip.Text = R.Zip
        Me.txtHomePhone.Text = R.HomePhone
        Me.txtWorkPhone.Text = R.WorkPhone
        Me.txtCellPhone.Text = R.CellPhone
        Me.txtEmail.Text = R.Email
        Me.txtAltEmail.Text = R.AltEmail
        ' Assigning the picker's value raises dateBirth_ValueChanged, which shows the age the same
        ' way as the lines below.
        Me.dateStart.Value = R.StartDate
        Me.dateBirth.Value = R.BirthDate

        Me.lblAge.Text = ""
        ' The same 01/01/1900 marker test as the birth picker, applied to the stored value.
        If R.BirthDate <> CDate("01/01/1900") Then
            Me.lblAge.Text = "Age: " & Me.GetAge(R.BirthDate).ToString
        End If

        ' A last login more than 100 years ago means the ref has never logged in, and "None" is
        ' shown.
        Me.lblLastLogin.Text = IIf(R.LastLoginDate < Now.AddYears(-100), "None", R.LastLoginDate.ToString(Pref.Display_mmddyy_Date) & " " & R.LastLoginDate.ToString("hh:mm tt"))
        Me.chkActive.Checked = CheckL(R.ActiveFlag, "Y")
        Me.txtClass.Text = R.Clss
        Me.chkDuesPaid.Checked = CheckL(R.DuesPaid, "Y")
        Me.txtFeesOwed.Text = FormatPay(R.FeesOwed)
        Me.txtFeesDue.Text = FormatPay(R.FeesDue)
        Me.txtMeetingsAttended.Text = R.MeetingsAttended.ToString
        Me.chkRulesIntAttended.Checked = CheckL(R.RulesIntAttended, "Y")

        ' Values outside 1 to 4 fall back to "self only", the same default GetScreenDisplay_Priv
        ' returns.
        Select Case R.InternetDisplayPrivilege
            Case 1
                Me.rbSelf.Checked = True
            Case 2
                Me.rbSelfSchs.Checked = True
            Case 3
                Me.rbRefsSchs.Checked = True
            Case 4
                Me.rbAssigner.Checked = True
            Case Else
                Me.rbSelf.Checked = True
        End Select
        Me.txtPassword.Text = R.Password

        ' An empty time gets midnight, so GetDateTodayAt always receives a time to parse.
        If R.TimeAvailable.Length = 0 Then R.TimeAvailable = "12:00 AM"
        Me.dtTimeAvailable.Value = GetDateTodayAt(R.TimeAvailable)

        ' Picture type 1 is requested for this ref's ID; the same type number is used when saving
        ' pictures.
        Me.pbPicture.Image = Dbo.GetImageFromDatabase(1, R.ItemID)

        curItem = R
        ' The calendar goes back to today and loses all bolding before this ref's days are drawn,
        ' so no previous ref's days stay visible.
        Me.calUA.SetDate(Now.Date)
        Me.calUA.RemoveAllBoldedDates()
        Me.lbUnavlDays.Items.Clear()

        If R.Firstname = "(new)" Then
            cmdSave.Text = "Add"
            Me.chkActive.Checked = True
            Me.ToolTip1.SetToolTip(Me.cmdSave, "Add this Ref")
            Me.SB.Panels(0).Text = "Add " + curItem.Text
        Else
            cmdSave.Text = "Save"
            ' Unavailable days are fetched only for saved refs; the placeholder has none.
            R.GetUnAvailableDays()
            For Each UADay In R.UnAvailableDays
                ' A range bolds every day from start to end inclusive, the same way
                ' btnUnAvailable_Click bolds a new range.
                If UADay.IMultiDay Then
                    'date range
                    Dim TotalDays As Integer = (UADay.dtUADateEnd - UADay.dtUADate).Days
                    'set the bolded dates
                    For i = 0 To TotalDays
                        Me.calUA.AddBoldedDate(UADay.dtUADate.AddDays(i))
                    Next
                Else
                    'single date
                    Me.calUA.AddBoldedDate(UADay.dtUADate)
                End If
                sw = UADay.ToText
                'each day, add the text to the lbox
                Me.lbUnavlDays.Items.Add(sw)
            Next
            Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this Ref")
            ' The status bar shows the combo index against the count minus one, so the "(new)"
            ' entry at index 0 is left out of the total.
            Me.SB.Panels(0).Text = "Edit: " & curItem.Text & " (" & Me.cmbItems.SelectedIndex & "/" & Me.cmbItems.Items.Count - 1 & ")"
        End If

        Me.calUA.UpdateBoldedDates()
        ' Loading replaces the list, so the day set now matches the ref and is not counted as
        ' edited.
        bDaysChanged = False
        Me.txtFirstname.Focus()

    End Sub
    ''' <summary>
    ''' Reads the radio buttons back to 1 to 4, defaulting to 1 when none is checked.
    ''' </summary>
    Public Function GetScreenDisplay_Priv() As Integer

        If Me.rbSelf.Checked Then
            GetScreenDisplay_Priv = 1
        ElseIf Me.rbSelfSchs.Checked Then
            GetScreenDisplay_Priv = 2
        ElseIf Me.rbRefsSchs.Checked Then
            GetScreenDisplay_Priv = 3
        ElseIf Me.rbAssigner.Checked Then
            GetScreenDisplay_Priv = 4
        Else
            GetScreenDisplay_Priv = 1
        End If

    End Function
    ''' <summary>
    ''' Rebuilds the picker from XRefs: the "(new)" entry at index 0 first, then each ref in the
    ''' order of the rows in the main form's ref grid. It flags which refs are in the grid and
    ''' reselects the current ref, or "(new)" if it is gone.
    ''' </summary>
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        'loads all Sorted Items
        Dim KV As DictionaryEntry
        Dim iRefID As Integer

        'set all refs not in grid
        For Each KV In XRefs.oItems
            ' bInGrid is reset for every ref and set again only for those found in the grid rows
            ' below.
            R = KV.Value
            R.bInGrid = False
        Next
        ' Clearing the items does not load anything; the selection set at the end triggers
        ' LoadItem through SelectedIndexChanged.
        Me.cmbItems.Items.Clear()

        'rescan the data to set the refs that appear in the ref grid
        'always add in the first entry "(new)"
        Me.cmbItems.Items.Add(XRefs.oItems(0).Text)

        ' Column 0 of each grid row holds the ref's key into XRefs.oItems.
        For Each rw As DataGridViewRow In frmAll2.DGRefs.Rows
            iRefID = rw.Cells(0).Value
            R = XRefs.oItems(iRefID)
            R.bInGrid = True
            Me.cmbItems.Items.Add(R.Text)
        Next

        'set the current item
        If Me.curItem Is Nothing Or cmbItems.Items.Count <= 1 Then
            ' No current ref, or a grid with no refs, selects the "(new)" entry.
            Me.cmbItems.SelectedIndex = 0
        Else
            ' R is reset from the current ref here; the loop above left it at the last grid ref.
            R = XRefs.oItems(curItem.ItemID)
            ' FindStringExact must return more than 0, because index 0 is the placeholder. A
            ' current ref that is no longer listed falls back to "(new)".
            If Me.cmbItems.FindStringExact(curItem.Text) > 0 Then
                Me.cmbItems.SelectedItem = curItem.Text
            Else
                Me.cmbItems.SelectedIndex = 0
            End If
        End If

        ' The reselection reloads the list, so pending day edits are dropped.
        bDaysChanged = False

    End Sub
    ''' <summary>
    ''' Places the button group three button heights above the bottom and centres it: a client width
    ''' of 800 and a group width of 300 give Left = 250.
    ''' </summary>
    Private Sub Position()
        'make sure the buttons are always visible and centered 
        grpBtn.Top = Me.ClientSize.Height - cmdSave.Height * 3
        grpBtn.Left = (Me.ClientSize.Width - grpBtn.Width) \ 2
    End Sub
    ''' <summary>
    ''' Returns True when any field in the controls differs from R. Unparsable fee or meeting text
    ''' counts as a change, and so does an edited unavailable-days list.
    ''' </summary>
    Public Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        'compares the name and address fields to see if anything was changed / added

        ChgItem = False
        ' The name check runs first and alone, so typing a name into the blank "(new)" entry
        ' counts as a change.
        If R.Firstname <> Me.txtFirstname.Text Then ChgItem = True
        If R.Lastname <> Me.txtLastname.Text Then ChgItem = True
        ' For the untouched placeholder (first name "(new)", empty last name) the other fields are
        ' skipped, so default values there do not trigger a save prompt.
        If Not Me.txtFirstname.Text.ToLower = "(new)" Or Me.txtLastname.Text.Length > 0 Then
            ' Calling ChgItemAddr also refreshes bChgItemAddr as a side effect.
            If Me.ChgItemAddr Then ChgItem = True
            If R.HomePhone <> Me.txtHomePhone.Text Then ChgItem = True
            If R.WorkPhone <> Me.txtWorkPhone.Text Then ChgItem = True
            If R.CellPhone <> Me.txtCellPhone.Text Then ChgItem = True
            If R.Email <> Me.txtEmail.Text Then ChgItem = True
            If R.AltEmail <> Me.txtAltEmail.Text Then ChgItem = True
            If R.StartDate <> Me.dateStart.Value Then ChgItem = True
            If R.BirthDate <> Me.dateBirth.Value Then ChgItem = True
            If CheckL(R.ActiveFlag, "N") And Me.chkActive.Checked = True Then ChgItem = True
            If CheckL(R.ActiveFlag, "Y") And Me.chkActive.Checked = False Then ChgItem = True
            If R.Clss <> Me.txtClass.Text Then ChgItem = True
            If CheckL(R.DuesPaid, "N") And Me.chkDuesPaid.Checked = True Then ChgItem = True
            If CheckL(R.DuesPaid, "Y") And Me.chkDuesPaid.Checked = False Then ChgItem = True
            ' The conversions throw on non-numeric text; the catch reports a change so the save
            ' path runs and ChkSave explains the problem.
            Try
                If R.FeesOwed <> CDbl(Me.txtFeesOwed.Text) Then ChgItem = True
                If R.FeesDue <> CDbl(Me.txtFeesDue.Text) Then ChgItem = True
                If R.MeetingsAttended <> Convert.ToInt32(Me.txtMeetingsAttended.Text) Then ChgItem = True
            Catch
                ChgItem = True
            End Try
            If CheckL(R.RulesIntAttended, "N") And Me.chkRulesIntAttended.Checked = True Then ChgItem = True
            If CheckL(R.RulesIntAttended, "Y") And Me.chkRulesIntAttended.Checked = False Then ChgItem = True
            If R.InternetDisplayPrivilege <> Me.GetScreenDisplay_Priv Then ChgItem = True
            If R.Password <> Me.txtPassword.Text Then ChgItem = True
            If bDaysChanged Then ChgItem = True
            If R.TimeAvailable <> Me.dtTimeAvailable.Text Then ChgItem = True

        End If

    End Function
    ''' <summary>
    ''' Returns True when any address field differs from R and keeps the answer in bChgItemAddr for
    ''' SaveItem.
    ''' </summary>
    Public Function ChgItemAddr() As Boolean
        'compares the address fields to see if anything was changed / added

        bChgItemAddr = False
        If R.StreetAddr <> Me.txtStreetAddr.Text Then bChgItemAddr = True
        If R.City <> Me.txtCity.Text Then bChgItemAddr = True
        If R.State <> Me.txtState.Text Then bChgItemAddr = True
        If R.Zip <> Me.txtZip.Text Then bChgItemAddr = True
        Return bChgItemAddr

    End Function
    ''' <summary>
    ''' Looks for the shown ref's games inside an unavailable-day entry, widening the window by the
    ''' game length so games already in progress count. If any are found it lists them and offers to
    ''' remove the ref from them.
    ''' </summary>
    Public Function CheckIfGames(ByVal UADay As clsUADay) As Boolean
        'returns TRUE if no problems exist (save may continue, if applicable)
        'or FALSE if schedule conflicts exist (save may not continue)
        'asks if games should be removed if so
        '------------------------------------------------------------------------------------------=

        Dim Gms As New clsGames
        Dim dt As DataTable
        Dim strSql As String
        Dim GameList As New ArrayList
        Dim strTmp, GamesMess As String
        Dim dtlo, dthi As DateTime
        Dim intMultiDay, i As Integer

        GamesMess = ""
        strTmp = ""

        ' Any query or parse error is caught at the bottom and reported as a conflict, so nothing
        ' is added.
        Try
            ' Checking needs the ref's database ID, so the "(new)" entry fails at once.
            If curItem.ItemID <= 0 Then
                MessageBox.Show("Ref is not selected: " & curItem.Text, "Ref not selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                CheckIfGames = False
                Exit Function
            Else

                If UADay.IMultiDay = 0 Then
                    ' Partial-day windows start GameMinuteLength minus 1 minutes early. With
                    ' 90-minute games and a 14:00 start, the window opens at 12:31: a 12:31 game
                    ' ending 14:01 overlaps, and a 12:30 game ending 14:00 does not.
                    If UADay.IPartialDay = 1 Then
                        'single day, but also partial day
                        dtlo = (UADay.dtStart.AddMinutes(-(DBPrefs.GameMinuteLength - 1)))
                        dthi = UADay.dtEnd
                    Else
                        ' A full day runs from that day's midnight to the next midnight.
                        dtlo = UADay.dtUADate
                        dthi = dtlo.AddDays(1)
                    End If

                    'strsqlchk for new ua date is a day, but with partial days unchecked
                    strSql = "Select G.DID as GID, A.Game_ID as Game_ID, GameDate from RS_RefGame A " & _
                        "Left Join RS_Games G on A.Game_ID=G.Game_ID " & _
                        "where A.Ref_ID=" & curItem.ItemID & " And G.GameDate between " & _
                        Dbo.SqlDateTime(dtlo) & " And " & Dbo.SqlDateTime(dthi)
                    dt = Dbo.GetTab(strSql, "Assignments")
                    ' AddGameList fills GameList and the message text for the prompt below.
                    intMultiDay = AddGameList(dt, GameList, GamesMess)
                ElseIf UADay.IPartialDay = 1 Then
                    'multiday partial
                    dtlo = (UADay.dtStart.AddMinutes(-(DBPrefs.GameMinuteLength - 1)))
                    dthi = UADay.dtEnd
                    intMultiDay = 0
                    ' The times sit on the first day, so each day of the range is queried with the
                    ' same window moved by i days. A range of the 3rd to the 5th runs three
                    ' queries.
                    For i = 0 To (UADay.dtUADateEnd.Date - UADay.dtUADate.Date).Days
                        'strSQLchk for new uaD with partials checked
                        strSql = "Select G.DID as GID,A.Game_ID as Game_ID, GameDate from RS_RefGame A " & _
                            "Left Join RS_Games G on A.Game_ID=G.Game_ID " & _
                            "where A.Ref_ID=" & curItem.ItemID & " And G.GameDate between " & _
                            Dbo.SqlDateTime(dtlo.AddDays(i)) & " And " & Dbo.SqlDateTime(dthi.AddDays(i))
                        dt = Dbo.GetTab(strSql, "Assignments")
                        intMultiDay = intMultiDay + AddGameList(dt, GameList, GamesMess)
                    Next
                Else
                    'multiday, but with partial days unchecked
                    dtlo = UADay.dtUADate
                    ' A multi-day full-day range runs from the first day's midnight to the
                    ' midnight after the last day, in one query.
                    dthi = UADay.dtUADateEnd.AddDays(1)
                    'strSQLchk for new uaDay that is multiday without partials
                    strSql = "Select G.DID as GID,A.Game_ID as Game_ID, GameDate from RS_RefGame A " & _
                        "Left Join RS_Games G on A.Game_ID=G.Game_ID " & _
                        "where A.Ref_ID=" & curItem.ItemID & " And G.GameDate between " & _
                        Dbo.SqlDateTime(dtlo) & " And " & Dbo.SqlDateTime(dthi)
                    dt = Dbo.GetTab(strSql, "Assignments")
                    intMultiDay = AddGameList(dt, GameList, GamesMess)
                End If
            End If

            ' True is returned when no games were found or the ref was removed from them. A
            ' refusal, a failed removal, an unsaved ref or a query error returns False, and callers
            ' then add nothing.
            If GameList.Count > 0 Then
                ' SingPlrl gives the singular or plural of "Game" to match the count in the
                ' prompt.
                strTmp = GSubs.SingPlrl("Game", GameList.Count)
                If MessageBox.Show(curItem.NameFL & " has " & GameList.Count.ToString & " " & strTmp _
                & " during this Date Range." + vbCrLf _
                & "(which includes Game Length of " & DBPrefs.GameMinuteLength.ToString & " minutes.)" + vbCrLf + vbCrLf _
                & GamesMess & vbCrLf _
                & "Do you want to remove him from the " & strTmp & "?", _
                strTmp & " During Date Range", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    'remove ref from games
                    RemoveFromGames(GameList)
                    ' RemoveFromGames reports its own error; the flag tells this caller to refuse
                    ' the add.
                    If bRemoveFailed Then
                        CheckIfGames = False
                        Exit Function
                    End If
                Else
                    CheckIfGames = False
                    Exit Function
                End If
            End If
            CheckIfGames = True
        Catch ex As Exception
            MessageBox.Show("Problem Querying Ref Sched Database:" & ex.Message)
            CheckIfGames = False
        End Try
    End Function
    ''' <summary>
    ''' Warns about the ref's future games, in the current Chp_ID, that start earlier in the day
    ''' than strTime. It returns True when such games exist or the query fails, and only shows them.
    ''' </summary>
    Public Function CheckIfGamesBeforeAvailTime(ByVal strTime As String) As Boolean
        'returns TRUE if games exist before the available time
        'shows those games if so
        '------------------------------------------------------------------------------------------=

        Dim dt As DataTable
        Dim strSql As String
        Dim intRwCnts As Integer
        Dim GameList As New ArrayList
        Dim GamesMess As String

        ' Both the SQL value of strTime and the time of each game date are converted by the Dbo
        ' helpers, so only times of day are compared, whatever the date.
        Try
            GamesMess = ""

            'chk for a game scheduled before the Refs available time on any future day
            strSql = "Select G.DID as GID, A.Game_ID as Game_ID, GameDate from RS_RefGame A " _
            & "Left Join RS_Games G on A.Game_ID=G.Game_ID " _
            & "where A.Ref_ID=" & R.ItemID _
            & " and G.GameDate>= " & Dbo.SqlDate(Now.Date) _
            & " and " & Dbo.SqlCDate(Dbo.SqlFormatDate("GameDate", 3)) _
            & " < " & Dbo.SqlCDate("'" & Replace(strTime, "'", "''") & "'") _
            & " and A.Chp_ID = " & Chp_ID.ToString

            ' Today's games are included because the lower bound is today's date.
            dt = Dbo.GetTab(strSql, "Assignments")
            intRwCnts = dt.Rows.Count

            If intRwCnts > 0 Then
                GamesMess = GamesMess & R.NameFL & " currently has " & intRwCnts.ToString & _
                    " future " & GSubs.SingPlrl("Game", intRwCnts) & " starting before " & strTime & "." & vbCrLf & vbCrLf
                AddGameList(dt, GameList, GamesMess)
                MessageBox.Show(GamesMess, "Games before Earliest Available Time", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' No games found returns False.
            CheckIfGamesBeforeAvailTime = (intRwCnts > 0)

        Catch ex As Exception
            MessageBox.Show("Unable to check Games Dates in Ref Sched Database.")
            ' A failed query is reported as True, the same as finding games.
            CheckIfGamesBeforeAvailTime = True
        End Try
    End Function
    ''' <summary>
    ''' Clears the ref from every listed game by setting the assignment's Ref_ID to 0. It stops at
    ''' the first failed update with bRemoveFailed set, and on success tells the user and rebuilds
    ''' the shared tables.
    ''' </summary>
    Public Sub RemoveFromGames(ByRef GameList As ArrayList)
        'removes the ref from any game he was assigned

        Dim GameCnts As Integer = GameList.Count
        Dim GID As Integer
        ' Reset first so a failure left over from an earlier call cannot block this one.
        bRemoveFailed = False
        For i = 0 To GameCnts - 1
            GID = GameList(i)
            ' Only rows holding this ref for this game are cleared, so other refs on the same game
            ' keep their slots.
            Sql = "Update RS_RefGame Set Ref_ID=0 where Ref_ID=" & curItem.ItemID & " and Game_ID=" & GID
            Try
                ' GenNonQuerySql shows its own error and returns 0; a game listed twice (the ref in
                ' two slots) is cleared by its first update.
                If Dbo.GenNonQuerySql(Sql) = 0 And GameList.IndexOf(GID) = i Then Throw New Exception("The ref was not removed.")
            Catch ex As Exception
                MessageBox.Show("Error Removing Ref: " & Me.txtFirstname.Text & " " & Me.txtLastname.Text & " . From Game " & GID & "." & vbCrLf & ex.Message, _
                "Error Removing Ref from Games.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                bRemoveFailed = True
                Exit Sub
            End Try
        Next

        ' The count in the message is the list length; a game listed twice is counted twice.
        If GameCnts > 0 Then
            'tell the main form to rebuild the sched tables and set the changed flags
            MessageBox.Show(Me.txtFirstname.Text & " " & Me.txtLastname.Text & " removed from " & GameCnts.ToString & " " & GSubs.SingPlrl("game", GameCnts) & ".", _
                "Ref removed from Games.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Games and assignments both changed, so their flags are set before the main form
            ' rebuilds its tables.
            blnGamesChanged = True
            blnAsssChanged = True
            frmAll2.InitItemsTables()
        End If

    End Sub
    ''' <summary>
    ''' Appends each returned game's ID to GameList and a line with its GID and time to GamesMess.
    ''' It returns the table's row count, or 0 for no table or no rows.
    ''' </summary>
    Public Function AddGameList(ByRef tbl As DataTable, ByRef GameList As ArrayList, ByRef GamesMess As String) As Integer
        Dim dr As DataRow
        Dim dtGame As Date
        Dim GID As Integer
        Dim gameid As Integer
        'return 0 if no tbl or no rows, else return rowcount
        If tbl Is Nothing OrElse tbl.Rows.Count = 0 Then Return 0

        For Each dr In tbl.Rows
            ' Rows with a null GameDate, where the left join found no game, are skipped but are
            ' still counted in the returned row count.
            If Not dr("GameDate") Is System.DBNull.Value Then
                dtGame = dr("GameDate")
                GID = dr("GID")
                gameid = dr("Game_ID")
                ' Game_ID is what RemoveFromGames updates; GID is only shown to the user.
                GameList.Add(gameid)
                GamesMess = GamesMess & "Game GID " & GID.ToString & _
                " at " & dtGame.ToString(Pref.Display_mmddyy_Time) & "." & vbCrLf
            End If
        Next

        ' The return value counts every row, including rows skipped above.
        Return tbl.Rows.Count
    End Function
    ''' <summary>
    ''' Removes the current ref through XRefs, then refreshes every dependent table and the picker.
    ''' </summary>
    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem

        XRefs.Remove(curItem.ID)
        ' Clearing curItem makes LoadItems select the "(new)" entry.
        curItem = Nothing
        blnRefsChanged = True
        blnGamesChanged = True
        blnAsssChanged = True
        frmAll2.InitItemsTables()
        LoadItems()

    End Sub
    ''' <summary>
    ''' Saves the form and returns True when it was saved. With bAskSave set the user confirms
    ''' first, and declining returns False. Validation failures are shown with ChkSave's message.
    ''' </summary>
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave

        Dim ReturnVal, bValid As Boolean
        Dim strTmp As String

        ' The question depends on the mode: "Save the changes" for an existing ref, "Add" with the
        ' typed names for the placeholder.
        If bAskSave Then
            If Me.cmdSave.Text = "Save" Then
                strTmp = "Save the changes to " + curItem.Text + "?"
                ReturnVal = (MessageBox.Show(strTmp, "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
            Else
                strTmp = "Add the " & GSubs.Sing(MenuType) & ": " + Me.txtFirstname.Text + ", " + Me.txtLastname.Text + "?"
                ReturnVal = (MessageBox.Show(strTmp, "Add the " & GSubs.Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
            End If
            If ReturnVal <> True Then
                AskSave = False
                Exit Function
            End If
        End If


        ' SaveItem runs only if validation passes; ChkSave's message text comes back through Msg.
        If ChkSave(Msg, bValid) Then
            If SaveItem() Then
                ' If the form is still in Add mode after the save, the picker goes back to the
                ' "(new)" entry.
                If Me.cmdSave.Text = "Add" Then
                    Me.cmbItems.SelectedIndex = 0
                End If
                AskSave = True
            Else
                'save failed
                AskSave = False
            End If
        Else
            MessageBox.Show(GSubs.Sing(MenuType) & " cannot be Saved: " & vbCrLf & Msg, GSubs.Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            AskSave = False
        End If

    End Function
    ''' <summary>
    ''' Refuses to delete the "(new)" placeholder. Otherwise the ref's own IsOkToRemoveFromDB check
    ''' (passed True) decides before DeleteItem runs.
    ''' </summary>
    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        'if ok, deletes the Ref

        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & GSubs.Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If curItem.IsOkToRemoveFromDB(True) Then DeleteItem()
        End If

    End Sub
    ''' <summary>
    ''' Offers to save changes, then moves one entry down the picker. The move happens even if the
    ''' save is declined or fails.
    ''' </summary>
    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        If Me.ChgItem Then
            AskSave(True)
        End If
        If Me.cmbItems.SelectedIndex < Me.cmbItems.Items.Count - 1 Then
            ' Changing the index already loads the entry through SelectedIndexChanged; the
            ' explicit LoadItem below loads it a second time.
            Me.cmbItems.SelectedIndex += 1
            LoadItem(Me.cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub
    ''' <summary>
    ''' Same as NextItem, moving one entry up; index 0, the "(new)" entry, is the top.
    ''' </summary>
    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If Me.ChgItem Then
            AskSave(True)
        End If
        If Me.cmbItems.SelectedIndex > 0 Then
            Me.cmbItems.SelectedIndex -= 1
            LoadItem(Me.cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub
    ''' <summary>
    ''' Gets the shown ref's ID. Setting it with a key of XRefs.oItems shows that ref in the form.
    ''' </summary>
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            ShowItem = curItem.ItemID
        End Get
        Set(ByVal Value As Integer)
            'sets the curItem 
            curItem = XRefs.oItems(Value)
            'load the selected item
            If Me.cmbItems.SelectedItem <> curItem.Text Then
                ' Changing the combo selection loads the ref through SelectedIndexChanged.
                Me.cmbItems.SelectedItem = curItem.Text
            Else
                ' The ref is already selected, so no change event will fire; it is loaded
                ' directly.
                LoadItem(curItem.Text)
            End If
        End Set
    End Property

    Private Sub btnPictureBrowse_Click(sender As Object, e As EventArgs) _
        Handles btnPictureBrowse.Click

        Dim strDir, strFile As String
        strDir = "" : strFile = ""
        ' GetFileName fills the folder and file name; an empty file name means no picture was
        ' chosen.
        GSubs.GetFileName(strDir, strFile, "Select the Picture File.", "jpg Files (*.jpg)|*.jpg|All Files (*.*)|*.*")
        If strFile.Length > 0 Then
            UploadPicture(strDir, strFile, curItem.ItemID)
        End If
    End Sub

    ''' <summary>
    ''' Loads an image file, scales it to fit the picture box while keeping its proportions, and
    ''' stores it for the ref unless writing is blocked.
    ''' </summary>
    Public Sub UploadPicture(strFldr As String, FileName As String, Ref_ID As Integer)
        Dim bm As Bitmap
        Dim g As Graphics
        Dim PictureWidth As Integer = Me.pbPicture.Width        'desired width of pic
        Dim PictureHeight As Integer = Me.pbPicture.Height        'desired height of pic
        Dim strfile As String
        Dim tmp As Image

        ' The folder and name are joined directly, so strFldr is expected to end with a path
        ' separator.
        strfile = strFldr & FileName

        If File.Exists(strfile) Then
            tmp = Image.FromFile(strfile)
            'calculate the aspect ratios
            Dim ih As Double = CDbl(tmp.Height) / CDbl(tmp.Width)
            Dim ic As Double = CDbl(Me.pbPicture.Height) / CDbl(Me.pbPicture.Width)
            'image is taller, resize the width
            If ih > ic Then
                PictureWidth = CInt(PictureWidth * (ic / ih))
            Else
                PictureHeight = CInt(PictureHeight * (ih / ic))
            End If

            'instantiate the bitmap object
            bm = New Bitmap(PictureWidth, PictureHeight)
            'instantiate the graphics object
            g = Graphics.FromImage(bm)
            'draw the image to the bitmap
            g.DrawImage(tmp, 0, 0, PictureWidth, PictureHeight)
            ' The source image is disposed as soon as it is drawn, so the file is no longer held
            ' open.
            g.Dispose()
            tmp.Dispose()

            Try
                ' NoWrite is checked here and again in SavePicture before anything is written.
                If NoWrite() Then Exit Sub
                'set the image property correctly
                SavePicture(bm, Ref_ID)
            Catch ex As Exception
                MessageBox.Show("An Error Occured: " + ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Saves the picture box's InitialImage for the ref in place of the picture, then shows what
    ''' the database now returns.
    ''' </summary>
    Public Sub RemovePicture(ByVal Ref_ID As Integer)
        SavePicture(Me.pbPicture.InitialImage, Ref_ID)

        Me.pbPicture.Image = Dbo.GetImageFromDatabase(1, Ref_ID)
    End Sub

    ''' <summary>
    ''' Writes the image as picture type 1 and redisplays it from the database. The ref must be
    ''' saved (ID not 0) and writing must be allowed.
    ''' </summary>
    Public Sub SavePicture(Img As Image, ByVal Ref_ID As Integer)
        If Ref_ID = 0 Then
            MessageBox.Show("Ref must first be saved before picture is added.")
        Else
            If Not NoWrite() Then
                Dbo.SaveImageToDatabase(Img, 1, curItem.ItemID)
                Me.pbPicture.Image = Dbo.GetImageFromDatabase(1, Ref_ID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation before replacing the ref's picture with the picture box's initial
    ''' image.
    ''' </summary>
    Private Sub btnPictureClear_Click(sender As Object, e As EventArgs) _
        Handles btnPictureClear.Click

        If MessageBox.Show("Do you want to Remove Picture?", "Remove Picture?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            RemovePicture(curItem.ItemID)
        End If

    End Sub

    ''' <summary>
    ''' Moves the calendar to the start date of the clicked unavailable-day entry. Parse errors are
    ''' caught and ignored, and the calendar does not move.
    ''' </summary>
    Private Sub lbUnavlDays_Click(sender As Object, e As EventArgs) _
        Handles lbUnavlDays.Click

        Dim strd As String
        Dim UADay As New clsUADay

        Try
            If Not Me.lbUnavlDays.SelectedItem Is Nothing Then
                If Me.lbUnavlDays.SelectedItem.ToString.Length > 0 Then
                    'update the calendar with the proper UADay
                    strd = Me.lbUnavlDays.SelectedItem.ToString

                    'parse to obtain the date portion from the string
                    UADay.GetUADate(strd)
                    Me.calUA.SetDate(UADay.dtUADate)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the blocks dialog for the working ref, with the main form as its parent. The button is
    ''' visible only when blocks are allowed.
    ''' </summary>
    Private Sub btnBlocks_Click(sender As Object, e As EventArgs) _
        Handles btnBlocks.Click

        Dim B As New formBlocks(frmMain, Me.R)
        B.ShowDialog()
    End Sub

    Private Sub dtTimeAvailable_ValueChanged(sender As Object, e As EventArgs) _
        Handles dtTimeAvailable.ValueChanged

    End Sub

    ''' <summary>
    ''' Rewrites UAstr to its first word, which is the text before the first space, followed by the
    ''' start and end times from the time pickers joined by a dash. The date arguments are not
    ''' touched, and the function always returns True.
    ''' </summary>
    Public Function SetDateParts(ByRef UAstr As String, ByRef dtChk As Date, ByRef dtStart As Date, ByRef dtEnd As Date) As Boolean
        Dim Idx As Integer
        Dim UAstr2 As String

        Idx = UAstr.IndexOf(" ")
        If Idx < 0 Then
            UAstr2 = UAstr
        Else
            UAstr2 = UAstr.Substring(0, Idx)
        End If

        UAstr = UAstr2 + " " + Me.dtUAStartTime.Text + "-" + Me.dtUAEndTime.Text

        Return True

    End Function
    Private Sub btnPartialDay_Click(sender As Object, e As EventArgs) _
        Handles btnPartialDay.Click

        Dim idelta As Integer
        Dim UADay As clsUADay

        idelta = 0
        ' Start and end are compared as full date-times; calUA_DateSelected puts both pickers on
        ' the same day, so this compares the times.
        If Me.dtUAStartTime.Value > Me.dtUAEndTime.Value Then
            MessageBox.Show("Start Time must be before End Time.", "Time Range is invalid.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Builds a partial-day entry over the calendar selection, with the time window set by the
        ' two time pickers.
        If Not Me.calUA.SelectionRange Is Nothing Then

            UADay = New clsUADay
            UADay.dtUADate = Me.calUA.SelectionRange.Start
            UADay.dtUADateEnd = Me.calUA.SelectionRange.End
            ' The day span decides whether the entry is multi-day and how many days are bolded.
            idelta = (UADay.dtUADateEnd - UADay.dtUADate).Days
            ' IMultiDay is set when the selection spans two or more days (idelta of 1 or
            ' more). The bolding loop below still covers every selected day.
            If idelta > 0 Then
                UADay.IMultiDay = 1
            End If

            ' A partial entry keeps its times on the first day only; InsertUADay and CheckIfGames
            ' shift them for later days.
            UADay.IPartialDay = 1
            ' calUA_DateSelected leaves both pickers on the last selected day, so going back
            ' idelta days puts the times on the first day. For the 3rd to the 5th, a 09:00 picker
            ' on the 5th gives a start of 09:00 on the 3rd.
            UADay.dtStart = Me.dtUAStartTime.Value.AddDays(-idelta)
            UADay.dtEnd = Me.dtUAEndTime.Value.AddDays(-idelta)

            'chk for games
            If Me.CheckIfGames(UADay) Then
                'set the dates bolded in the cal
                For i = 0 To idelta
                    Me.calUA.AddBoldedDate(UADay.dtUADate.AddDays(i))
                Next

                ' The entry is added only after the games check passed; duplicates or covered
                ' windows are reported by InsertUADay.
                Me.InsertUADay(UADay, True)

                Me.bDaysChanged = True
                Me.calUA.UpdateBoldedDates()
            End If

        Else
            MessageBox.Show("Select Calendar Day to add as a Partial Unavailable Day.")
        End If

    End Sub


    ''' <summary>
    ''' For each day in the calendar selection, moves the time pickers onto that day and selects any
    ''' list entry whose date text matches it.
    ''' </summary>
    Private Sub calUA_DateSelected(sender As Object, e As DateRangeEventArgs) _
        Handles calUA.DateSelected

        Dim d As String
        Dim U As String

        ' Any earlier list selection is cleared first, so only matches for this selection stay
        ' selected.
        Me.lbUnavlDays.SelectedItem = Nothing
        ' The walk covers the start and end days of the selection and every day between them.
        dy = Me.calUA.SelectionRange.Start

        Do While dy <= Me.calUA.SelectionRange.End
            'select the corresponding day in the unavl days list
            'loop the unavl list to select the appropriate line = LOOP FASTER THAN SELECTION
            d = dy.ToString(Pref.Display_mmddyy_Date)

            'fill in the start and stop times
            Me.dtUAStartTime.Value = dy + Me.dtUAStartTime.Value.TimeOfDay
            ' Only the date part of each picker changes; the time of day is kept. After the loop
            ' both pickers sit on the last selected day.
            Me.dtUAEndTime.Value = dy + Me.dtUAEndTime.Value.TimeOfDay

            ' Each list line is compared with the day formatted the same way as the calendar day.
            For i = Me.lbUnavlDays.Items.Count - 1 To 0 Step -1
                U = Me.lbUnavlDays.Items(i).ToString
                ' A partial entry's text has its times after the first space; cutting them off
                ' leaves the date text to compare.
                If U.Contains(" ") Then
                    U = U.Substring(0, U.IndexOf(" "))
                End If
                If U = d Then
                    Me.lbUnavlDays.SelectedIndex = i
                End If
            Next
            dy = dy.AddDays(1)
        Loop

    End Sub

    Private Sub btnRemoveUADays_Click(sender As Object, e As EventArgs) _
        Handles btnRemoveUADays.Click

        Dim UADay As New clsUADay
        Dim intJ As Integer

        Try

            ' Walks from the bottom so that removing entry i does not shift the entries still to
            ' be checked.
            For i As Integer = Me.lbUnavlDays.Items.Count - 1 To 0 Step -1
                If Me.lbUnavlDays.GetSelected(i) Then
                    UADay.GetUADate(Me.lbUnavlDays.Items(i).ToString)
                    ' A single day un-bolds one date; a range un-bolds every day from start to end
                    ' inclusive.
                    If UADay.IMultiDay = 0 Then
                        Me.calUA.RemoveBoldedDate(UADay.dtUADate)
                    Else
                        For intJ = 0 To (UADay.dtUADateEnd - UADay.dtUADate).Days
                            Me.calUA.RemoveBoldedDate(UADay.dtUADate.AddDays(intJ))
                        Next
                    End If
                    ' Each removal marks the day set as changed, so the next save rewrites the
                    ' stored days.
                    Me.lbUnavlDays.Items.RemoveAt(i)
                    bDaysChanged = True
                End If
            Next
            Me.calUA.UpdateBoldedDates()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dateBirth_ValueChanged(sender As Object, e As EventArgs) _
        Handles dateBirth.ValueChanged

        Me.lblAge.Text = ""
        ' Tests the picker, so while it holds the 01/01/1900 marker no age shows.
        If Me.dateBirth.Value <> CDate("01/01/1900") Then
            Me.lblAge.Text = "Age: " & Me.GetAge(Me.dateBirth.Value).ToString
        End If

    End Sub
    ''' <summary>
    ''' Age in whole years at the current time.
    ''' </summary>
    Public Function GetAge(ByVal BirthDate As Date) As Integer
        ' DateDiff with "yyyy" counts calendar-year boundaries crossed, not elapsed years.
        GetAge = DateDiff("yyyy", BirthDate, Now)
        ' If this year's birthday is still ahead, one year is taken off: a year difference of 24
        ' becomes 23. A 29 February birth date in a non-leap year gives DateSerial's rolled-over 1
        ' March.
        If Now < DateSerial(Now.Year, BirthDate.Month, BirthDate.Day) Then
            'They haven't had their bday matched this year yet so make age one year less
            GetAge = GetAge - 1
        End If

    End Function

End Class
