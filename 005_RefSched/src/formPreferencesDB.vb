' Edits the per-database preferences held in DBPrefs: Load calls GetPrefFromDB and copies each
' value into a control, and OK validates the controls, writes them back into DBPrefs and persists
' them with PutPrefInDB. After saving it refreshes the views affected by the changes. The Iloaded
' flag stays False until Load finishes, so the combo-change handler does not validate while Load
' is filling the combos. The dialog also runs chapter-wide maintenance directly against the
' database: resetting every ref's display privilege or password, renumbering display IDs with
' their block references, clearing blocks, and converting stored distances. These share the
' globals Dbo, Chp_ID and DBPrefs.
Option Strict On
Option Explicit On

Imports GenSubs.GSubs
Imports System.ComponentModel

Public Class formPreferencesDB
    ''' <summary>
    ''' Stays False until the last line of Load, so ChkRefs ignores the SelectedIndexChanged events
    ''' raised while Load fills and selects the ref-count combos.
    ''' </summary>
    Dim Iloaded As Boolean = False
    ''' <summary>
    ''' Max refs value as read from the database at Load; btnOK compares the chosen value with it to
    ''' decide whether to warn, cap each game's ref count and refresh the main views.
    ''' </summary>
    Dim DefMaxRefsin As Integer

    ''' <summary>
    ''' Filled by ChkRefs through its ByRef parameters from the combo texts; btnOK copies them into
    ''' DBPrefs only after ChkRefs has returned True.
    ''' </summary>
    Dim DefMaxRefs, DefNumberRefs As Integer
    ''' <summary>
    ''' Main form passed to the constructor; after saving, btnOK calls its ChkAndSendReminderEmail
    ''' so reminders are evaluated with the new settings.
    ''' </summary>
    Dim fMain As formMain

    Sub New(ByVal fMainI As formMain)
        ' This call is required by the Windows Form Designer.
        Iloaded = False
        fMain = fMainI
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Preferences_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Declared with upper bound 17, so indices run 0 to 17; index 0 is never filled and the
        ' loop below starts at 1, adding 17 names in array order.
        Dim strSports(17) As String
        Dim strSport As String = ""
        Dim strCap As String = ""

        PositionControls()
        strSports(1) = "Baseball"
        strSports(2) = "Basketball"
        strSports(3) = "CrossCountry"
        strSports(4) = "Football"
        strSports(5) = "Soccer"
        strSports(6) = "Softball"
        strSports(7) = "Swimming"
        strSports(8) = "Track and Field"
        strSports(9) = "Volleyball"
        strSports(10) = "Other"
        strSports(11) = "Hockey"
        strSports(12) = "Rugby"
        strSports(13) = "Wrestling"
        strSports(14) = "Lacrosse"
        strSports(15) = "Boxing"
        strSports(16) = "Tennis"
        strSports(17) = "Cricket"

        ' Everything below reads from DBPrefs, so this must run before any control is filled.
        DBPrefs.GetPrefFromDB(Dbo, Chp_ID, False)
        DefMaxRefsin = DBPrefs.DefMaxRefs
        cmbMaxRefs.Items.Clear()
        cmbNumberRefs.Items.Clear()
        ' Both combos hold the texts "1" to "6", so an item's index is its value minus one.
        For i = 1 To 6
            cmbMaxRefs.Items.Add(CStr(i))
            cmbNumberRefs.Items.Add(CStr(i))
        Next

        ' A stored value of 3 selects index 2 and shows "3"; a value outside 1 to 6 leaves the
        ' combo unselected, and ChkRefs or the CInt calls in btnOK then fail on its empty text.
        For i = 1 To 6
            If i = DBPrefs.DefMaxRefs Then cmbMaxRefs.SelectedIndex = i - 1
            If i = DBPrefs.DefNumberRefs Then cmbNumberRefs.SelectedIndex = i - 1
        Next
        txtHRFee.Text = FormatPay(DBPrefs.DefHRFee)
        txtRFee.Text = FormatPay(DBPrefs.DefRefFee)

        txtChapterTitle.Text = DBPrefs.ChapterTitle
        cmbSport.Items.Clear()

        ' SelectedItem is set only on an exact string match, so a stored sport that is not one of
        ' the 17 names leaves the combo without a selection.
        For i = 1 To UBound(strSports)
            cmbSport.Items.Add(strSports(i))
            If DBPrefs.Sport = strSports(i) Then
                cmbSport.SelectedItem = DBPrefs.Sport
            End If
        Next
        txtState.Text = DBPrefs.gState
        If Dbo.bIsDbSqlServer Then
            Me.Text = "Preferences for: Server: " & Dbo.SSServer & "; Database: " & Dbo.FileName & "; Chapter: " & Chapter_Code
        Else
            Me.Text = "Preferences for: " & "Database: " & Dbo.FileName & "; Chapter: " & Chapter_Code
        End If
        ' FileParts fills strSport and strCap by reference from Dbo.DbName; only strSport is
        ' displayed.
        FileParts(Dbo.DbName, strSport, strCap)
        lblDatabase.Text = strSport
        HP.HelpNamespace = HelpFile

        chkAssignRefs.Checked = DBPrefs.bAssignRefs
        ' strGameTime must parse as a date, otherwise CDate throws here. The time goes into Value:
        ' Mono's Text setter parses only the long time pattern, so a short time text throws there.
        dtpDefGameTime.Value = Today.Add(CDate(DBPrefs.strGameTime).TimeOfDay)
        ' The privilege is stored 1-based and the combo is 0-based; btnOK and btnResetAllRefPriv
        ' convert back with +1.
        cmbRefIDP.SelectedIndex = DBPrefs.IDefRefIDPriv - 1
        txtDefPassword.Text = DBPrefs.strDefRefIntPassword
        ' NumericUpDown throws when Value is outside its Minimum to Maximum range, so an
        ' out-of-range stored value stops Load here.
        nudReminderDays.Value = DBPrefs.IReminderDays
        txtOrgType.Text = DBPrefs.strOrgType
        ' When IsGmailSet is False, all four auto-email boxes are unchecked and disabled whatever
        ' was stored, and OK then saves those unchecked values.
        If IsGmailSet(False, False) Then
            gbAutoEmails.Enabled = True
            chkSendReminderEmail.Checked = DBPrefs.bSendReminderEmail
            chkInformReminderEmail.Checked = DBPrefs.bInformReminderEmail
            chkInformReminderEmailEvenIfNone.Checked = DBPrefs.bInformReminderEmailEvenifNone
            chkSendAssignmentEmails.Checked = DBPrefs.bSendAssignmentEmails
        Else
            gbAutoEmails.Enabled = False
            AutoEmailOff(True)
        End If
        chkAutomaticEmailsOff.Checked = DBPrefs.bAutoEmailsOff
        ' Setting Checked raises chkAutomaticEmailsOff_CheckedChanged only when the value actually
        ' changes, so this explicit call applies the enable/disable state in every case.
        AutoEmailOff(chkAutomaticEmailsOff.Checked)
        txtGenGamSiteMgrEmail.Text = DBPrefs.GenGameSiteMgrEmail
        chkShowIDs.Checked = DBPrefs.bShowIDs
        chkShowAssGameIDs.Checked = DBPrefs.bShowAssGameIDs
        chkShowPlayerList.Checked = DBPrefs.bShowPlayerList
        chkIncludeImagesImportExport.Checked = DBPrefs.bImportExportImages
        chkAllowSpectatorLogin.Checked = DBPrefs.bAllowSpectatorLogin
        chkAvailableRefsOnly.Checked = DBPrefs.bAvailableRefsOnly
        nudGameLength.Value = DBPrefs.GameMinuteLength
        chkAllowBlocks.Checked = DBPrefs.bAllowBlocks
        chkRefRoleTitles.Checked = DBPrefs.bRefRoleTitles
        chkUseLeagueDefRefFee.Checked = DBPrefs.bUseLeagueDefRefFees
        chkPayAsCurrency.Checked = DBPrefs.bPayAsCurrency

        LoadEmailFromSettings()

        txtAssignerEmailToAddress.Text = DBPrefs.AssignersEmailToAddr

        ddlGridColors.Items.Clear()
        ddlGridColors.Items.Add("Blue")
        ddlGridColors.Items.Add("Gray")
        ddlGridColors.Items.Add("Multi-Colored")
        ' Index 0 is Blue, 1 Gray and 2 Multi-Colored; btnOK stores SelectedIndex back into
        ' IGridColor unchanged.
        ddlGridColors.SelectedIndex = DBPrefs.IGridColor
        txtDistTimeKey.Text = DBPrefs.GoogleDistanceMatrixKey
        chkMetric.Checked = DBPrefs.bDistTimeMetric
        chkShowImagesInGrid.Checked = DBPrefs.bShowImagesInGrid

        ' From here on, changing either ref-count combo runs ChkRefs validation.
        Iloaded = True

    End Sub

    ''' <summary>
    ''' Copies the email settings from DBPrefs into the controls. With Gmail the server and port
    ''' boxes are blanked and disabled, because SetEmail supplies fixed values for them. Also used
    ''' after copying the program-level settings.
    ''' </summary>
    Public Sub LoadEmailFromSettings()
        chkUseGmailServer.Checked = DBPrefs.bUseGmail
        If DBPrefs.bUseGmail Then
            txtEmailServer.Text = ""
            txtEmailPortNumber.Text = ""
            txtEmailServer.Enabled = False
            txtEmailPortNumber.Enabled = False
        Else
            txtEmailServer.Text = DBPrefs.EmailServer
            txtEmailPortNumber.Text = DBPrefs.intEmailPort.ToString()
        End If
        txtAssignersEmail.Text = DBPrefs.AssignersEmailAddr
        txtGmailPassword.Text = DBPrefs.EmailPassword
    End Sub
    ''' <summary>
    ''' Writes the email controls back into DBPrefs. Gmail forces smtp.gmail.com on port 587.
    ''' Otherwise the port must pass IsNumeric, and CInt rounds it: "587.5" becomes 588. A
    ''' non-numeric port returns False before DBPrefs is touched.
    ''' </summary>
    Public Function SetEmail() As Boolean
        If chkUseGmailServer.Checked Then
            DBPrefs.EmailServer = "smtp.gmail.com"
            DBPrefs.intEmailPort = 587
        Else
            If Not IsNumeric(txtEmailPortNumber.Text) Then
                MessageBox.Show("Email Port Number must be Numeric.", "Email Port Must be Numeric", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            Else
                DBPrefs.EmailServer = txtEmailServer.Text
                DBPrefs.intEmailPort = CInt(txtEmailPortNumber.Text)
            End If
        End If
        DBPrefs.bUseGmail = chkUseGmailServer.Checked
        DBPrefs.AssignersEmailAddr = txtAssignersEmail.Text
        DBPrefs.EmailPassword = txtGmailPassword.Text
        Return True
    End Function
    ''' <summary>
    ''' Runs validation first: email settings, password characters, max-refs decrease, the ref
    ''' counts, then both fees. Any failure exits before PutPrefInDB. DBPrefs fields assigned before
    ''' the exit, such as the email values from SetEmail, stay changed in memory.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strTOrgType As String
        Dim bRestartNeeded As Boolean
        Try
            If Not SetEmail() Then Exit Sub

            ' Rejects the default password if it contains any single character of strPasswordChk.
            For i = 0 To strPasswordChk.Length - 1
                If txtDefPassword.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                    MessageBox.Show("Password cannot contain any one of the following characters: " & strPasswordChk, "Password Character Restrictions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Next
            ' DefMaxRefsin is the value Load read from the database. An
            ' empty combo text makes CInt throw, which lands in the outer catch.
            If CInt(cmbMaxRefs.Text) < DefMaxRefsin And XRefs.oItems.Count > 1 Then
                ' The warning appears only when the new maximum is lower than the loaded one and
                ' XRefs holds more than one item; answering No leaves everything unsaved.
                Dim re = MessageBox.Show("Decreasing the 'Max # Refs to Allow (per game)'," & vbCrLf & "will cause all Ref assignments above the new number to be erased." & vbCrLf & vbCrLf & "Do you want to continue?", "'Max # Refs to Allow' Decreased.", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If re = DialogResult.No Then Exit Sub
            End If

            ' Example: max "2" and default "4" makes ChkRefs reset the default combo to "2", show
            ' a message and return False, so the user must press OK again.
            If Not ChkRefs(DefMaxRefs, DefNumberRefs) Then Exit Sub
            Try
                DBPrefs.DefHRFee = CDbl(txtHRFee.Text)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show("Head Ref Fee must be Numeric.", "Conversion Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Try
                DBPrefs.DefRefFee = CDbl(txtRFee.Text)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show("Ref Fee must be Numeric.", "Conversion Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' The catch blocks above and the outer catch reset the cursor, so no exit path leaves
            ' the wait cursor on.
            Me.Cursor = Cursors.WaitCursor

            DBPrefs.DefMaxRefs = DefMaxRefs
            DBPrefs.DefNumberRefs = DefNumberRefs
            ' Runs for any change of the maximum, up or down. Each saved game (ID > 0) has its
            ' refs reloaded and rewritten. A game whose NumberRefs exceeds the new maximum is
            ' capped and saved, e.g. old max 4, new max 2, a game with 3 refs becomes 2.
            If CInt(cmbMaxRefs.Text) <> DefMaxRefsin Then

                For Each kvp2 As DictionaryEntry In XGames.oItems
                    G = DirectCast(kvp2.Value, clsGame)
                    If G.ID > 0 Then
                        G.GetRefs()
                        G.PutRefs()
                        If G.NumberRefs > DBPrefs.DefMaxRefs Then G.NumberRefs = DBPrefs.DefMaxRefs : G.SavetoDB()
                    End If
                Next
            End If
            ' Each restart check compares the old DBPrefs value with the control before
            ' overwriting it, so the comparisons must stay ahead of their assignments. A sport
            ' change triggers a refresh only while role titles are on.
            If DBPrefs.Sport <> cmbSport.Text And chkRefRoleTitles.Checked Then bRestartNeeded = True
            DBPrefs.Sport = cmbSport.Text
            DBPrefs.ChapterTitle = txtChapterTitle.Text

            DBPrefs.gState = txtState.Text
            DBPrefs.bAssignRefs = chkAssignRefs.Checked
            ' Saved as the picker's display text, which Load later parses back with CDate.
            DBPrefs.strGameTime = dtpDefGameTime.Text
            DBPrefs.IDefRefIDPriv = cmbRefIDP.SelectedIndex + 1
            DBPrefs.strDefRefIntPassword = txtDefPassword.Text
            DBPrefs.bAutoEmailsOff = chkAutomaticEmailsOff.Checked
            DBPrefs.bSendReminderEmail = chkSendReminderEmail.Checked
            DBPrefs.bInformReminderEmail = chkInformReminderEmail.Checked
            DBPrefs.bInformReminderEmailEvenifNone = chkInformReminderEmailEvenIfNone.Checked
            DBPrefs.bSendAssignmentEmails = chkSendAssignmentEmails.Checked
            DBPrefs.IReminderDays = CInt(nudReminderDays.Value)
            ' Repeats the assignment on the line above with the same value.
            DBPrefs.IReminderDays = CInt(nudReminderDays.Value)
            ' Apostrophes are removed and spaces become underscores: "Sports Club's" becomes
            ' "Sports_Clubs". An empty entry becomes "School" and a lone "s" becomes "Ss". Entries
            ' whose GSubs.Sing form is "league" or "group", in any case, are replaced below.
            strTOrgType = txtOrgType.Text.Replace("'", "").Replace(" ", "_")
            If strTOrgType.Trim.Length = 0 Then strTOrgType = "School"
            If strTOrgType.Trim.ToLower = "s" Then strTOrgType = "Ss"
            If GSubs.Sing(strTOrgType).ToLower = "league" Then
                MessageBox.Show("'TeamType' is now called 'League' and is also an added 'Subject Type'." & vbCrLf & vbCrLf & "'Organization Type' can now be anything but 'League' or 'Group' ('Division','Association','Club','School',etc.)" & vbCrLf & vbCrLf & "'Organization Type' for this database has optionally been changed to from 'League' to 'Association'.", "Leagues is now a 'Subject Type'", MessageBoxButtons.OK, MessageBoxIcon.Information)
                strTOrgType = "Association"
            End If
            If GSubs.Sing(strTOrgType).ToLower = "group" Then
                MessageBox.Show("'Group' is a reserved word." & vbCrLf & vbCrLf & "'Organization Type' can now be anything but 'League' or 'Group' ('Division','Association','Club','School', etc.)" & vbCrLf & vbCrLf & "'Organization Type' for this database has optionally been changed to from 'Group' to 'Groop'.", "'Group' is a reserved word", MessageBoxButtons.OK, MessageBoxIcon.Information)
                strTOrgType = "Groop"
            End If

            ' The stored singular is compared with the typed text before Sing, so a plural entry
            ' reruns the title setup even when its singular already matches. The new titles
            ' require the item tables to be rebuilt.
            If DBPrefs.strOrgType <> strTOrgType Then
                DBPrefs.strOrgType = GSubs.Sing(strTOrgType)
                DBPrefs.strOrgTypes = GSubs.Plrl(strTOrgType)
                DBPrefs.SetupNewOrgTitles()
                frmAll2.InitAllItemsTables()
            End If

            DBPrefs.GenGameSiteMgrEmail = txtGenGamSiteMgrEmail.Text
            If DBPrefs.bShowIDs <> chkShowIDs.Checked Then bRestartNeeded = True
            If DBPrefs.bShowAssGameIDs <> chkShowAssGameIDs.Checked Then bRestartNeeded = True
            DBPrefs.bShowIDs = chkShowIDs.Checked
            DBPrefs.bShowAssGameIDs = chkShowAssGameIDs.Checked
            ' Apostrophes are removed from the address, and the cleaned text is also shown back in
            ' the box.
            txtAssignerEmailToAddress.Text = txtAssignerEmailToAddress.Text.Replace("'", "")
            DBPrefs.AssignersEmailToAddr = txtAssignerEmailToAddress.Text
            If DBPrefs.bShowPlayerList <> chkShowPlayerList.Checked Then bRestartNeeded = True
            DBPrefs.bShowPlayerList = chkShowPlayerList.Checked
            DBPrefs.bImportExportImages = chkIncludeImagesImportExport.Checked
            DBPrefs.bAllowSpectatorLogin = chkAllowSpectatorLogin.Checked
            DBPrefs.bAvailableRefsOnly = chkAvailableRefsOnly.Checked
            DBPrefs.GameMinuteLength = CInt(nudGameLength.Value)
            DBPrefs.bAllowBlocks = chkAllowBlocks.Checked
            If DBPrefs.bRefRoleTitles <> chkRefRoleTitles.Checked Then bRestartNeeded = True
            DBPrefs.bRefRoleTitles = chkRefRoleTitles.Checked
            DBPrefs.bUseLeagueDefRefFees = chkUseLeagueDefRefFee.Checked
            DBPrefs.bPayAsCurrency = chkPayAsCurrency.Checked
            If DBPrefs.IGridColor <> ddlGridColors.SelectedIndex Then bRestartNeeded = True
            DBPrefs.IGridColor = ddlGridColors.SelectedIndex
            DBPrefs.GoogleDistanceMatrixKey = txtDistTimeKey.Text
            ' Stored distances are converted before bDistTimeMetric is overwritten, and only when
            ' the unit actually changes; the argument is the target unit.
            If DBPrefs.bDistTimeMetric <> chkMetric.Checked Then ConvertKmMiles(chkMetric.Checked)
            DBPrefs.bDistTimeMetric = chkMetric.Checked
            DBPrefs.bShowImagesInGrid = chkShowImagesInGrid.Checked
            ' The only place this method persists the preferences. Game ref counts and converted
            ' distances were already saved individually above.
            DBPrefs.PutPrefInDB()
            ' Can run together with the refresh below when the maximum also changed.
            If bRestartNeeded Then frmMain.RefreshFrmAll2(False)

            ' Refs are reloaded so the reminder check below works with current data and the new
            ' settings.
            XRefs.GetItemsFromDB()
            fMain.ChkAndSendReminderEmail()
            If CInt(cmbMaxRefs.Text) <> DefMaxRefsin Then
                frmMain.RefreshFrmAll2(False)
            End If
            Me.Close()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Reached by any exception in the steps above, e.g. CInt on an empty max-refs text.
            ' DBPrefs may already be partly updated in memory but is not persisted.
            Me.Cursor = Cursors.Default
            MessageBox.Show("One of the Preferences was not accepted.  Please try again, or cancel.", "Unexpected Preference Setting", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Database Preferences")
    End Sub


    ''' <summary>
    ''' Stores the combo choice in DBPrefs in memory even if the user then declines; nothing here
    ''' calls PutPrefInDB. An unselected combo gives -1 + 1 = 0, which is rejected.
    ''' </summary>
    Private Sub btnResetAllRefPriv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetAllRefPriv.Click
        DBPrefs.IDefRefIDPriv = cmbRefIDP.SelectedIndex + 1
        If DBPrefs.IDefRefIDPriv <= 0 Then
            MessageBox.Show("Ref 'Internet Display Privilege' has not been selected yet.", "Internet Display Privilege not selected yet", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("Change All Refs 'Internet Display Privilege' to: " & vbCrLf & vbCrLf & cmbRefIDP.Text & "?", "Change all Ref's Internet Display Privilege", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Updates every ref of the current chapter directly in the database. blnRefsChanged
            ' and initRefs make the main view reload them.
            Dbo.GenNonQuerySql("Update RS_Refs Set InternetDisplayPrivilege=" & DBPrefs.IDefRefIDPriv.ToString & " Where Chp_ID=" & Chp_ID.ToString)
            blnRefsChanged = True
            frmAll2.initRefs()
            MessageBox.Show("All Ref's 'Internet Display Privilege' Updated to: " & vbCrLf & vbCrLf & cmbRefIDP.Text, "All Refs Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same forbidden-character check as OK. The password is copied into DBPrefs before
    ''' the emptiness check, so an empty entry still replaces the in-memory default.
    ''' </summary>
    Private Sub btnResetInternetPasswords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetInternetPasswords.Click
        For i = 0 To strPasswordChk.Length - 1
            If txtDefPassword.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                MessageBox.Show("Password cannot contain any one of the following characters: " & strPasswordChk, "Password Character Restrictions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        DBPrefs.strDefRefIntPassword = txtDefPassword.Text
        If txtDefPassword.Text.Trim.Length <= 0 Then
            MessageBox.Show("Ref 'Internet Password' has not been entered yet.", "Internet Password not entered yet", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("Change All Refs 'Internet Password' to: " & vbCrLf & vbCrLf & DBPrefs.strDefRefIntPassword & "?", "Change all Ref's Internet Password", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Single quotes are doubled for the SQL literal, e.g. O'Neil is written as 'O''Neil'.
            Dbo.GenNonQuerySql("Update RS_Refs Set InternetPassword='" & DBPrefs.strDefRefIntPassword.Replace("'", "''") & "'  Where Chp_ID=" & Chp_ID.ToString)
            blnRefsChanged = True
            frmAll2.initRefs()
            MessageBox.Show("All Ref's 'Internet Passwords' Updated to: " & vbCrLf & vbCrLf & DBPrefs.strDefRefIntPassword, "All Refs Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Unchecking here unchecks the inform box; that raises its own CheckedChanged, which in turn
    ''' disables and unchecks the even-if-none box.
    ''' </summary>
    Private Sub chkSendReminderEmail_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSendReminderEmail.CheckedChanged
        If chkSendReminderEmail.Checked Then
            chkInformReminderEmail.Enabled = True
        Else
            chkInformReminderEmail.Enabled = False
            chkInformReminderEmail.Checked = False
        End If
    End Sub

    Private Sub chkInformReminderEmail_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInformReminderEmail.CheckedChanged
        If chkInformReminderEmail.Checked Then
            chkInformReminderEmailEvenIfNone.Enabled = True
        Else
            chkInformReminderEmailEvenIfNone.Enabled = False
            chkInformReminderEmailEvenIfNone.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' True clears and disables all four auto-email boxes. False re-enables only the two send
    ''' boxes; the two inform boxes regain Enabled only through the cascade handlers when their
    ''' parent box is checked.
    ''' </summary>
    Public Sub AutoEmailOff(bOff As Boolean)
        If bOff Then
            chkSendReminderEmail.Checked = False
            chkInformReminderEmail.Checked = False
            chkInformReminderEmailEvenIfNone.Checked = False
            chkSendAssignmentEmails.Checked = False
            chkSendReminderEmail.Enabled = False
            chkInformReminderEmail.Enabled = False
            chkInformReminderEmailEvenIfNone.Enabled = False
            chkSendAssignmentEmails.Enabled = False
        Else
            chkSendReminderEmail.Enabled = True
            chkSendAssignmentEmails.Enabled = True
        End If
    End Sub

    Private Sub chkAutomaticEmailsOff_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutomaticEmailsOff.CheckedChanged
        AutoEmailOff(chkAutomaticEmailsOff.Checked)
    End Sub

    ''' <summary>
    ''' Handles both btnRenumberDIDs and Button1.
    ''' </summary>
    Private Sub btnRenumberDIDs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenumberDIDs.Click, Button1.Click
        RenumberAllDIDs()
    End Sub

    ''' <summary>
    ''' Each table's DIDs are renumbered 1 to N in its ORDER BY. Matching RS_Blocks rows get the new
    ''' number negated, so a number just assigned cannot be matched again by a later row. Example:
    ''' refs with DIDs 5 then 1 turn block Ref_DID 5 into -1 and 1 into -2. Without negation, the
    ''' row just set to 1 would be rewritten to 2. The first update below flips the signs: remapped
    ''' rows become positive and rows no item remapped become negative, and those negative rows are
    ''' then deleted.
    ''' </summary>
    Public Sub RenumberAllDIDs()
        If MessageBox.Show("This will Renumber all the Display IDs from 1-N.  Continue?", "Renumber all the DIDs?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        RenumberDIDs("RS_Refs", "Ref_ID", "Lastname,Firstname", "RefDID", 1)
        RenumberDIDs("RS_SchClubs", "SchClub_ID", "SchClubName", "SchClubDID", 2)
        RenumberDIDs("RS_Leagues", "League_ID", "League", "LeagueDID", 0)
        RenumberDIDs("RS_Teams", "Team_ID", "SchClub_ID,TeamType", "TeamDID", 3)
        RenumberDIDs("RS_Sites", "Site_ID", "GameSite", "SiteDID", 4)
        RenumberDIDs("RS_Games", "Game_ID", "GameDate", "GameDID", 0)
        RenumberDIDs("RS_Announcements", "Ann_ID", "Ann_ID", "AnnDID", 0)
        RenumberDIDs("RS_Players", "Player_ID", "Lastname,Firstname", "PlayerDID", 0)
        Dbo.SetMaxDIDs()
        Dbo.GenNonQuerySql("Update RS_Blocks Set Ref_DID=(Ref_DID * -1), Block_DID=(Block_DID * -1) where  Chp_ID=" & Chp_ID.ToString)
        Dbo.GenNonQuerySql("Delete from RS_Blocks where (Ref_DID<0 or Block_DID<0) and  Chp_ID=" & Chp_ID.ToString)

        frmMain.RefreshFrmAll2(False)


        Me.Cursor = Cursors.Default

        MessageBox.Show("Display IDs Renumbering Completed.", "DID Renumbering Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The calls pair IBlock_Subject 1 with RS_Refs, 2 with RS_SchClubs, 3 with RS_Teams and 4 with
    ''' RS_Sites; 0 skips remapping Block_DID. It is declared ByRef but never changed.
    ''' </summary>
    Public Sub RenumberDIDs(ByVal strTbl As String, ByVal strItem_ID_Fld As String, ByVal strOrderBy As String, ByVal strRS_ChaptersDIDFld As String,
                ByRef IBlock_Subject As Integer)
        Dim dt As DataTable
        Dim newDID As Integer
        Dim oldDID As Integer
        Dim iLoop As Integer = 0

        ' Despite their names, oldDID receives the item's ID (column 0) and newDID its current DID
        ' (column 1).
        dt = Dbo.GetTab("Select " & strItem_ID_Fld & ", DID from " & strTbl & " where Chp_ID=" & Chp_ID.ToString & " order by " & strOrderBy, "Items")
        For Each dr As DataRow In dt.Rows
            oldDID = CInt(dr(0))
            newDID = CInt(dr(1))
            iLoop = iLoop + 1

            ' Refs and school/clubs both use Ref_DID in RS_Blocks, told apart by UserType 'R' and
            ' 'A'.
            If strTbl = "RS_Refs" Then
                Dbo.GenNonQuerySql("Update RS_Blocks Set Ref_DID=" & (-1 * iLoop).ToString & " where UserType='R' and Ref_DID=" & newDID.ToString &
                                   " and Chp_ID=" & Chp_ID.ToString)
            ElseIf strTbl = "RS_SchClubs" Then
                Dbo.GenNonQuerySql("Update RS_Blocks Set Ref_DID=" & (-1 * iLoop).ToString & " where UserType='A' and Ref_DID=" & newDID.ToString &
                                   " and Chp_ID=" & Chp_ID.ToString)
            End If

            If IBlock_Subject > 0 Then
                Dbo.GenNonQuerySql("Update RS_Blocks Set Block_DID=" & (-1 * iLoop).ToString & " where Block_DID=" & newDID.ToString &
                                   " and Block_Subject=" & IBlock_Subject.ToString & " and Chp_ID=" & Chp_ID.ToString)
            End If

            ' The item row is matched by its ID, so the DID can change freely. The chapter's DID
            ' counter is rewritten every row and ends at N, and is left untouched when the table
            ' has no rows.
            Dbo.GenNonQuerySql("Update " & strTbl & " Set DID=" & iLoop.ToString & " where " & strItem_ID_Fld & "=" & oldDID.ToString & " and Chp_ID=" & Chp_ID.ToString)
            Dbo.GenNonQuerySql("Update RS_Chapters Set " & strRS_ChaptersDIDFld & "=" & iLoop.ToString & " where Chp_ID=" & Chp_ID.ToString)
        Next

    End Sub

    ''' <summary>
    ''' Copies the program-level email settings into DBPrefs in memory and redisplays them; this
    ''' method does not persist them.
    ''' </summary>
    Private Sub btnCopyFromProgramPrefs_Click(sender As Object, e As EventArgs) Handles btnCopyFromProgramPrefs.Click
        DBPrefs.bUseGmail = Pref.bUseGmail
        DBPrefs.EmailServer = Pref.EmailServer
        DBPrefs.intEmailPort = Pref.intEmailPort
        DBPrefs.AssignersEmailAddr = Pref.AssignersEmailAddr
        DBPrefs.EmailPassword = Pref.EmailPassword
        LoadEmailFromSettings()
    End Sub

    Private Sub chkDisplayWebValues_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisplayWebValues.CheckedChanged
        gbInternet.Visible = chkDisplayWebValues.Checked
        PositionControls()
    End Sub

    ''' <summary>
    ''' Stacks controls vertically with 15-pixel gaps, and hidden groups take no space. Example:
    ''' gbAutoEmails at Y 300, visible, height 200, puts the checkbox at 515. gbOKCancel sits at
    ''' gbInternet.Top, plus the internet group's height and 15 when it is visible, and the form
    ''' height is recomputed to fit.
    ''' </summary>
    Public Sub PositionControls()
        Dim internetTop As Integer = 0
        Dim autoTop As Integer = 0
        If gbAutoEmails.Visible Then
            autoTop = gbAutoEmails.Height + 15
        Else
            autoTop = 0
        End If


        If gbInternet.Visible Then
            internetTop = gbInternet.Height + 15
        Else
            internetTop = 0
        End If
        chkDisplayWebValues.Top = gbAutoEmails.Location.Y + autoTop
        gbInternet.Top = (chkDisplayWebValues.Top + chkDisplayWebValues.Height) + 15
        gbOKCancel.Top = gbInternet.Top + internetTop

        Me.Height = chkDisplayWebValues.Top + chkDisplayWebValues.Height + 15 + internetTop + gbOKCancel.Height + 45

    End Sub

    ''' <summary>
    ''' Server and port can be edited only for a non-Gmail server.
    ''' </summary>
    Private Sub chkUseGmailServer_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseGmailServer.CheckedChanged
        txtEmailServer.Enabled = Not chkUseGmailServer.Checked
        txtEmailPortNumber.Enabled = Not chkUseGmailServer.Checked
    End Sub

    Private Sub chkDisplayAutoEmail_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisplayAutoEmail.CheckedChanged
        gbAutoEmails.Visible = chkDisplayAutoEmail.Checked
        PositionControls()
    End Sub

    Private Sub btnClearAllBlocks_Click(sender As Object, e As EventArgs) Handles btnClearAllBlocks.Click
        If MessageBox.Show("Remove All Blocks, Preferred, and Not Preferred Selections for All Refs and ADs?", "Remove All Refs and ADs Blocks and Preferences?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Deletes every block and preference row of the chapter immediately; OK and Cancel
            ' have no effect on this.
            Sql = "Delete From RS_Blocks Where Chp_ID=" & Chp_ID.ToString
            Dbo.GenNonQuerySql(Sql)
            MessageBox.Show("All Blocks and Preferences Cleared.", "All Blocks and Preferences Removed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' The ByRef parameters shadow the fields of the same names, which callers pass in. Before Load
    ''' finishes it returns True without reading anything. Empty or non-numeric combo text makes the
    ''' conversion throw, which shows a message and returns False.
    ''' </summary>
    Public Function ChkRefs(ByRef DefMaxRefs As Integer, ByRef DefNumberRefs As Integer) As Boolean
        If Iloaded Then
            Try
                DefMaxRefs = Convert.ToInt32(cmbMaxRefs.Text)
            Catch ex As Exception
                MessageBox.Show("'Max # Refs to Allow' must be Numeric.")
                Return False
            End Try
            Try
                DefNumberRefs = CInt(cmbNumberRefs.Text)
            Catch ex As Exception
                MessageBox.Show("'Default # of Refs' must be Numeric.")
                Return False
            End Try
            If DefNumberRefs > DefMaxRefs Then
                DefNumberRefs = DefMaxRefs
                ' Setting SelectedIndex raises SelectedIndexChanged, which reruns ChkRefs; the two
                ' values are now equal, so that nested check passes silently.
                cmbNumberRefs.SelectedIndex = DefMaxRefs - 1
                MessageBox.Show("'Default # of Refs' must be less than or equal to 'Maximum # of Refs to Allow'." & vbCrLf & vbCrLf & "'Default # of Refs' set to 'Max # of Refs to Allow'", "'Default # of Refs' was altered", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub chkPayAsCurrency_CheckedChanged(sender As Object, e As EventArgs) Handles chkPayAsCurrency.CheckedChanged
        ' Changes DBPrefs immediately and reformats both fees from the values in DBPrefs, so fee
        ' text typed but not yet saved is replaced.
        DBPrefs.bPayAsCurrency = chkPayAsCurrency.Checked
        txtHRFee.Text = FormatPay(DBPrefs.DefHRFee)
        txtRFee.Text = FormatPay(DBPrefs.DefRefFee)
    End Sub


    Private Sub cmbMaxRefs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMaxRefs.SelectedIndexChanged, cmbNumberRefs.SelectedIndexChanged
        ' Shared by both ref-count combos. The return value is ignored; only the field updates and
        ' the clamping are wanted.
        ChkRefs(DefMaxRefs, DefNumberRefs)
    End Sub

    ''' <summary>
    ''' Reloads all assignments. Each saved one (ItemID &gt; 0) with a positive metre distance has
    ''' its distance text converted to the target unit and is saved. The flag and InitItemsTables
    ''' then make the main grids show the new text.
    ''' </summary>
    Public Sub ConvertKmMiles(bMetric As Boolean)
        XAsss.GetItemsFromDB()
        Dim objAss As clsAss


        For Each kvp2 As DictionaryEntry In XAsss.oItems
            objAss = DirectCast(kvp2.Value, clsAss)
            If objAss.ItemID > 0 And objAss.Distance_Meters > 0 Then
                objAss.Convert_Distance_Text(bMetric)
                objAss.SavetoDB()

            End If
        Next
        blnAsssChanged = True
        frmAll2.InitItemsTables()
    End Sub

End Class
