' Shows and edits the program-wide preferences held in Pref: email sending, default folders, the
' spreadsheet extension, schedule output options, the display date format and SQL Server names. On
' load, SetupMenu copies Pref into the controls. OK runs SetEmail first to validate the email
' fields, then checks or creates the folders, copies the other controls back and calls Pref.Write.
' It then copies any missing default database files into the database folder and, if a database is
' open, stores the date format there and may copy the email settings into the database
' preferences. Several checkbox handlers keep dependent options consistent while the form is open,
' and the test-email button applies the email fields to Pref only for one send.
Imports System.IO
Imports System.Net.Mail
Imports OleDb

Imports GenSubs

''' <summary>
''' The dialog's result is OK only after a full save. Cancel is refused while no preferences file
''' exists, so a first run has to go through OK.
''' </summary>
Public Class formPreferencesProg

    Private Sub PreferencesProg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupMenu()  ' Set Preferences into the form

    End Sub
    ''' <summary>
    ''' Copies each stored preference into its control. Setting Checked here may fire the
    ''' CheckedChanged handlers below, so the enabling rules for the server fields, the calendar
    ''' embed box and the SQL Server fields are applied as well.
    ''' </summary>
    Public Sub SetupMenu()
        chkUseGmailServer.Checked = Pref.bUseGmail ' Use Gmail Auto Populator if True
        ' With Gmail chosen, the server and port boxes are blanked and locked, because SetEmail
        ' supplies the Gmail host and port itself instead of reading them.
        If Pref.bUseGmail Then
            txtEmailServer.Text = ""
            txtEmailPortNumber.Text = ""
            txtEmailServer.Enabled = False
            txtEmailPortNumber.Enabled = False
        Else
            txtEmailServer.Text = Pref.EmailServer
            txtEmailPortNumber.Text = Pref.intEmailPort.ToString
        End If
        txtAssignersEmail.Text = Pref.AssignersEmailAddr
        txtGmailPassword.Text = Pref.EmailPassword
        lblRSDir.Text = Pref.RefExDir
        lblTSDir.Text = Pref.TeamExDir
        lblSSDir.Text = Pref.SiteExDir
        lblDBDir.Text = Pref.DBDir
        ' Any extension other than xls (compared case-insensitively) selects xlsx. For example,
        ' 'XLS' gives xls and an empty value gives xlsx.
        If Pref.ExcelExt.ToLower = "xls" Then
            rbExcelXls.Checked = True
        Else
            rbExcelXlsx.Checked = True
        End If
        chkAlwaysWriteSchedules.Checked = Pref.bAlwaysWriteSchedules
        chkTextFilesAsHtml.Checked = Pref.bTextFilesAsHtml
        chkFlagGameLocDateTimeConflicts.Checked = Pref.bFlagGameLocDateTimeConflicts
        chkGamesSameTeamWithin60Minutes.Checked = Pref.bFlagGameSameTeam60Min
        chkAlwaysExportFullSchedules.Checked = Pref.bAlwaysExportFullSchedules
        chkEmailTextEmbed.Checked = Pref.bEmailTextEmbed
        chkEmailCalEmbed.Checked = Pref.bEmailCalEmbed
        chkCalFilesAsHtml.Checked = Pref.bCalFilesAsHtml
        ' Calendar embedding depends on calendar files being HTML. When HTML calendars are off,
        ' the embed option is forced off and disabled, the same rule
        ' chkCalFilesAsHtml_CheckedChanged applies to later clicks.
        If chkCalFilesAsHtml.Checked = False Then
            chkEmailCalEmbed.Checked = False
            chkEmailCalEmbed.Enabled = False
        End If
        ' The list is rebuilt on each call, so calling SetupMenu again does not duplicate entries.
        ' A stored format that is not in the list leaves the combo text unchanged.
        cmbDateFormat.Items.Clear()
        cmbDateFormat.Items.Add("MM/dd/yy")
        cmbDateFormat.Items.Add("MM/dd/yyyy")
        cmbDateFormat.Items.Add("yy/MM/dd")
        cmbDateFormat.Items.Add("yyyy/MM/dd")
        cmbDateFormat.Items.Add("dd/MM/yy")
        cmbDateFormat.Items.Add("dd/MM/yyyy")
        If cmbDateFormat.Items.Contains(Pref.Display_mmddyy_Date) Then
            cmbDateFormat.Text = Pref.Display_mmddyy_Date
        End If
        txtLocSSServer.Text = Pref.LocalServer
        txtLocSSDB.Text = Pref.LocalDB
        txtRemSSServer.Text = Pref.RemoteServer
        txtRemSSDB.Text = Pref.RemoteDB
        chkEnableSqlServer.Checked = Pref.bSSEnable
        ' The SQL Server switch also enables or disables two menu items on the main form, not only
        ' this form's fields.
        SetSSMenus(chkEnableSqlServer.Checked)
        chkAutoEmailsAllOff.Checked = Pref.bAutoEmailAllOff
    End Sub
    ''' <summary>
    ''' Writes the email controls into Pref and returns True. It returns False, with Pref untouched,
    ''' only when a non-Gmail port is not numeric. btnOK_Click stops its save on False, and
    ''' btnTestEmail_Click skips the send.
    ''' </summary>
    Public Function SetEmail() As Boolean

        ' For example, with Gmail checked Pref gets host smtp.gmail.com and port 587, whatever the
        ' disabled boxes hold.
        If chkUseGmailServer.Checked = True Then      '  Assume we're connecting to Gmail and Write Gmail server and port
            Pref.EmailServer = "smtp.gmail.com"       '  Set the Email Server to Gmail
            Pref.intEmailPort = 587                   '  Gmail's email port
        Else
            '  catch if Email Port is not Numeric
            If Not IsNumeric(txtEmailPortNumber.Text) Then
                MessageBox.Show("Email Port Number must be Numeric.", "Email Port Must be Numeric", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False        ' Return not set
            End If
            Pref.EmailServer = txtEmailServer.Text
            ' The text has passed IsNumeric above and is converted implicitly on assignment.
            Pref.intEmailPort = txtEmailPortNumber.Text
        End If
        ' The address and password are stored whichever server was chosen.
        Pref.bUseGmail = chkUseGmailServer.Checked
        Pref.AssignersEmailAddr = txtAssignersEmail.Text
        Pref.EmailPassword = txtGmailPassword.Text
        Return True     ' EmailSet OK
    End Function

    ''' <summary>
    ''' Saves in a fixed order: email validation, folders, the remaining options, then Pref.Write.
    ''' An Exit Sub at any check leaves the form open and nothing written to disk, although values
    ''' already copied into Pref stay in memory.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not SetEmail() Then Exit Sub
        Pref.RefExDir = lblRSDir.Text
        Pref.TeamExDir = lblTSDir.Text
        Pref.SiteExDir = lblSSDir.Text
        Pref.DBDir = lblDBDir.Text
        If rbExcelXls.Checked Then
            Pref.ExcelExt = "xls"
        Else
            Pref.ExcelExt = "xlsx"
        End If
        ' Try to create folders or ensure existance on Change
        If Not Pref.bPreferencesFileExists Then  ' see if Preference File is missing
            If Not CreateFolders() Then Exit Sub  'No Pref File exists (User Reset) - try to create folders as needed (like Setup does)
            MessageBox.Show("Folders have been created or already exist.", "Folders Created")
        Else            ' Look to see if folders exist for a change
            ' The first refusal or failure ends the save, so later folders are not checked.
            If Not ChkDirectoryExists("Default Database Folder", Pref.DBDir, lblDBDir.Text) Then Exit Sub   ' Check if DB folder exists
            If Not ChkDirectoryExists("Default Ref Schedule Folder", Pref.RefExDir, lblRSDir.Text) Then Exit Sub    ' Check if RS Excel Folder exists
            If Not ChkDirectoryExists("Default Team Schedule Folder", Pref.TeamExDir, lblTSDir.Text) Then Exit Sub    ' Check if TS Excel Folder exists
            If Not ChkDirectoryExists("Default Site Schedule Folder", Pref.SiteExDir, lblSSDir.Text) Then Exit Sub   ' Check if SS Excel Folder exists
        End If
        Pref.bFlagGameLocDateTimeConflicts = chkFlagGameLocDateTimeConflicts.Checked
        Pref.bFlagGameSameTeam60Min = chkGamesSameTeamWithin60Minutes.Checked
        Pref.bAlwaysExportFullSchedules = chkAlwaysExportFullSchedules.Checked
        Pref.bAlwaysWriteSchedules = chkAlwaysWriteSchedules.Checked
        Pref.bTextFilesAsHtml = chkTextFilesAsHtml.Checked
        ' The unqualified copies of these two flags are refreshed as well, so code reading them
        ' sees the new values without going through Pref.
        bAlwaysWriteSchedules = Pref.bAlwaysWriteSchedules
        bTextFilesAsHtml = Pref.bTextFilesAsHtml
        Pref.bEmailTextEmbed = chkEmailTextEmbed.Checked
        Pref.bEmailCalEmbed = chkEmailCalEmbed.Checked
        Pref.bCalFilesAsHtml = chkCalFilesAsHtml.Checked
        Dim bDateFormatChanged As Boolean = False ' changed date format
        ' Only a non-empty combo text can change the format. For example, stored 'MM/dd/yy' and
        ' chosen 'dd/MM/yyyy' sets the flag, while an empty text keeps the stored format and
        ' leaves the flag False.
        If cmbDateFormat.Text.Length > 0 AndAlso Pref.Display_mmddyy_Date <> cmbDateFormat.Text Then bDateFormatChanged = True
        If cmbDateFormat.Text.Length > 0 Then Pref.Display_mmddyy_Date = cmbDateFormat.Text
        ' The data layer gets the format even when it is unchanged, so after OK it matches Pref.
        Dbo.Display_mmddyy = Pref.Display_mmddyy_Date
        Pref.LocalServer = txtLocSSServer.Text
        Pref.LocalDB = txtLocSSDB.Text
        Pref.RemoteServer = txtRemSSServer.Text
        Pref.RemoteDB = txtRemSSDB.Text
        Pref.bSSEnable = chkEnableSqlServer.Checked
        Pref.bAutoEmailAllOff = chkAutoEmailsAllOff.Checked
        Pref.Write()
        ' The main form is refreshed only after Pref.Write, and only when the format changed, so
        ' its dates are redrawn in the new format.
        If bDateFormatChanged Then ' changed date format
            frmMain.RefreshFrmAll2(False)
        End If
        ' Copy over original database in case it was not there (without overwriting something someone put in that location)
        Try
            ' The bundled database is copied only when the source exists and the target does not,
            ' so a file of the same name in the database folder is never overwritten. Paths are
            ' joined by plain concatenation, so the file name value must carry its own leading
            ' separator. A failure only shows a message, and the save continues.
            If File.Exists(Application.StartupPath & Pref.DefDBFileName) = True And _
                File.Exists(Pref.DBDir & Pref.DefDBFileName) = False Then ' File exists in Program and not in DB Dir
                File.Copy(Application.StartupPath & Pref.DefDBFileName, Pref.DBDir & Pref.DefDBFileName)
            End If
        Catch ex As Exception
            MessageBox.Show("Problem copying Default database, RefSched.mdb, from install directory to default directory." & vbCrLf & vbCrLf &
                    "From: " & Application.StartupPath & Pref.DefDBFileName & vbCrLf & "To: " & Pref.DBDir & Pref.DefDBFileName,
                    "Database copy problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        ' The same copy-if-missing step for the second default database file.
        Try
            If File.Exists(Application.StartupPath & Pref.DefDBFileName2) = True And _
                File.Exists(Pref.DBDir & Pref.DefDBFileName2) = False Then
                File.Copy(Application.StartupPath & Pref.DefDBFileName2, Pref.DBDir & Pref.DefDBFileName2)
            End If
        Catch ex As Exception
            MessageBox.Show("Problem copying Default database, RefSched.mdb, from install directory to default directory." & vbCrLf & vbCrLf &
                    "From: " & Application.StartupPath & Pref.DefDBFileName2 & vbCrLf & "To: " & Pref.DBDir & Pref.DefDBFileName2,
                    "Database copy problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        ' DialogResult is set before the database updates, so the caller sees OK even if the user
        ' then declines to copy the email settings.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' Database updates run only while a database is open. Chp_ID is handed to Dbo before
        ' WriteDb stores the format.
        If Dbo.bDBOpen = True Then
            Dbo.Chp_ID = Chp_ID
            Dbo.WriteDb("DateFormat", Pref.Display_mmddyy_Date)
            ' With the save-in-database box ticked, the email settings are copied without
            ' comparison or prompt.
            If chkSaveInDBPrefsAlso.Checked = True Then  ' just put it in
                DBPrefs.PutTheseProgPrefInDB()
            Else            ' ask what to do with implmentations if different db email prefs vs program pref email prefs
                '' Conditions
                ''   several are the case that Prog Pref and db Pref differ
                Dim bDiff As Boolean = False
                ' Differences count only where they apply. Server and port are compared only when
                ' the database preferences don't use Gmail, and the address and password only when
                ' the database holds a non-blank value. For example, if both sides use Gmail and
                ' the database password is blank, a new program password does not trigger the
                ' prompt.
                If Not DBPrefs.bUseGmail = Pref.bUseGmail Then bDiff = True
                If DBPrefs.EmailServer <> Pref.EmailServer And DBPrefs.bUseGmail = False Then bDiff = True
                If Not DBPrefs.intEmailPort = Pref.intEmailPort And DBPrefs.bUseGmail = False Then bDiff = True
                If DBPrefs.AssignersEmailAddr <> Pref.AssignersEmailAddr And DBPrefs.AssignersEmailAddr.Trim.Length > 0 Then bDiff = True
                If DBPrefs.EmailPassword <> Pref.EmailPassword And DBPrefs.EmailPassword.Trim.Length > 0 Then bDiff = True
                ''   IF (any of the Prog Pref and db Pref differ) THEN ask if really wanted to change db pref
                If bDiff Then
                    ' The user is told the save succeeded before being asked, since the answer
                    ' affects only the database copy.
                    MessageBox.Show("Preferences Saved.", "Program Preferences Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If MessageBox.Show("'Program Preference' Email Settings are different than current 'Database Chapter Preferences' Email Settings." _
                        & vbCrLf & vbCrLf & "Put these 'Program Preferences' Email Settings in the Database Chapter's Email Settings also?",
                        "'Program Preferences' 'Email Sent From' differs from 'Database Chapter Pref.'",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        DBPrefs.PutTheseProgPrefInDB()
                    End If
                End If
            End If
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns True when the setting is blank or names an existing folder. Otherwise it asks
    ''' whether to create the folder and returns True only if the user agrees and creation succeeds.
    ''' Desc is used only in message texts.
    ''' </summary>
    Private Function ChkDirectoryExists(ByVal Desc As String, ByVal strPrefDir As String, ByVal strSetting As String) As Boolean
        If strSetting.Trim.Length = 0 Then
            strPrefDir = strSetting
            Return True
        End If

        If Directory.Exists(strSetting) Then    ' Folder exists, set Pref if different
            strPrefDir = strSetting
            Return True
        End If

        If MessageBox.Show(Desc & ": '" & strSetting & "' does not exist." & vbCrLf _
            & vbCrLf & "Did you want to create it?", Desc & " does not exist.", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Try
                ' CreateDirectory also creates any missing parent folders, so a deep new path
                ' needs only one confirmation.
                Dim di As DirectoryInfo = IO.Directory.CreateDirectory(strSetting)
                MessageBox.Show("Folder: " & di.FullName & " was created.", Desc & " Created.")
                strPrefDir = di.FullName
                Return True
            Catch ex As Exception
                MessageBox.Show("Folder: " & strSetting & " could not be created." & vbCrLf & vbCrLf & ex.Message)
                Return False
            End Try
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Starts the folder chooser at the current database folder, then reads strRef back and applies
    ''' only a non-empty value. Pref.DBDir changes at once, before OK, and the label is what
    ''' btnOK_Click later reads.
    ''' </summary>
    Private Sub btnDBDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBDir.Click
        Dim strRef As String = Pref.DBDir
        GetFolderName(strRef, False, "Default Ref Scheduler Database Directory")
        If Len(strRef) > 0 Then     ' set name if directory was changed
            Pref.DBDir = strRef
            lblDBDir.Text = Pref.DBDir
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as btnDBDir_Click, for the ref schedule folder.
    ''' </summary>
    Private Sub btnRSBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRSBrowse.Click
        Dim strRef As String = Pref.RefExDir
        GetFolderName(strRef, False, "Default Ref Schedule Excel Directory")
        If Len(strRef) > 0 Then     ' set name if directory was changed
            Pref.RefExDir = strRef
            lblRSDir.Text = Pref.RefExDir
        End If
    End Sub
    ''' <summary>
    ''' Same pattern, for the team schedule folder.
    ''' </summary>
    Private Sub btnTSBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSBrowse.Click
        Dim strRef As String = Pref.TeamExDir
        GetFolderName(strRef, False, "Default Team Schedule Excel Directory")
        If Len(strRef) > 0 Then     ' set name if directory was changed
            Pref.TeamExDir = strRef
            lblTSDir.Text = Pref.TeamExDir
        End If
    End Sub
    ''' <summary>
    ''' Same pattern, for the site schedule folder.
    ''' </summary>
    Private Sub btnSSBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSSBrowse.Click
        Dim strRef As String = Pref.SiteExDir
        GetFolderName(strRef, False, "Default Site Schedule Excel Directory")
        If Len(strRef) > 0 Then     ' set name if directory was changed
            Pref.SiteExDir = strRef
            lblSSDir.Text = Pref.SiteExDir
        End If
    End Sub
    ''' <summary>
    ''' Fills only blank folder preferences, each with a RefScheduler subfolder under the drive root
    ''' of the program's location, and leaves set ones untouched. For example, a program started
    ''' from D:\Apps gets the database folder D:\RefScheduler\Databases. An exception only shows a
    ''' message, so some folders may stay blank.
    ''' </summary>
    Public Sub SetDefaultFolderNames()
        Try
            Dim strRoot As String = Path.GetPathRoot(Application.StartupPath)
            ' On Linux the root is "/", where a user may not write; the user's home stands in for it.
            If strRoot = "/" Then strRoot = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/"
            If Not Directory.Exists(strRoot) Then strRoot = "C:\"
            If Pref.DBDir.Length = 0 Then Pref.DBDir = strRoot & "RefScheduler\Databases"
            If Pref.RefExDir.Length = 0 Then Pref.RefExDir = strRoot & "RefScheduler\RefSchedule"
            If Pref.TeamExDir.Length = 0 Then Pref.TeamExDir = strRoot & "RefScheduler\TeamSchedule"
            If Pref.SiteExDir.Length = 0 Then Pref.SiteExDir = strRoot & "RefScheduler\SiteSchedule"
        Catch
            MessageBox.Show("Problem Setting Default FolderNames.")
        End Try
    End Sub
    ''' <summary>
    ''' Creates the four folders named by the labels without asking and stops at the first failure.
    ''' A blank label counts as failure here, unlike in ChkDirectoryExists, so btnOK_Click stops
    ''' without a message.
    ''' </summary>
    Public Function CreateFolders() As Boolean ' Set up folders if they don't exist
        ' Set up the Database and Schedule Folders in case they don't exist (will NOT overwrite any names in the Preferences file
        If CreateFolder(Pref.DBDir, lblDBDir.Text) = False Then Return False
        If CreateFolder(Pref.RefExDir, lblRSDir.Text) = False Then Return False
        If CreateFolder(Pref.TeamExDir, lblTSDir.Text) = False Then Return False
        If CreateFolder(Pref.SiteExDir, lblSSDir.Text) = False Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Returns True if the folder already exists or is created. A blank setting returns False
    ''' silently; a creation error shows its reason and returns False.
    ''' </summary>
    Public Function CreateFolder(ByVal strPrefDir As String, ByVal strSetting As String) As Boolean

        If strSetting.Trim.Length = 0 Then Return False

        If Directory.Exists(strSetting) Then    ' Folder exists, set Pref if different
            strPrefDir = strSetting
            Return True
        Else
            Try
                Dim di As DirectoryInfo = IO.Directory.CreateDirectory(strSetting)
                strPrefDir = di.FullName
                Return True
            Catch ex As Exception
                MessageBox.Show("Folder: " & strSetting & " could not be created." & vbCrLf & vbCrLf & ex.Message)
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' While no preferences file exists, the dialog stays open whichever message button is pressed,
    ''' so it can only be left through OK, which writes the file and copies the default database.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If Not File.Exists(Pref.PreferencesFile) Then
            MessageBox.Show("No Program Preference File currently exists.  Please select 'OK' so that the Program Preference File can be written and the example default database can be copied.",
                            "No Program Preference File exists", MessageBoxButtons.RetryCancel, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub


    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbExcelXls.CheckedChanged

    End Sub

    ''' <summary>
    ''' Opens the help file's keyword index at the 'Program Preferences' entry.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Program Preferences")

    End Sub

    ''' <summary>
    ''' Sends a test message with the form's current email fields without saving them. Pref's email
    ''' values are captured, SetEmail writes the form values into Pref before IsGmailSet and
    ''' SetupGmailServer are called, and the old values are put back afterwards. The success message
    ''' appears only when SetupGmailServer returns True.
    ''' </summary>
    Private Sub btnTestEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestEmail.Click
        Dim mailMsg As MailMessage = Nothing
        Dim smtp As New SmtpClient

        Dim bOldGmail As Boolean = Pref.bUseGmail
        Dim strOldHost As String = Pref.EmailServer
        Dim strOldPort As String = Pref.intEmailPort
        Dim strOldFrom As String = Pref.AssignersEmailAddr
        Dim strOldPw As String = Pref.EmailPassword
        If SetEmail() Then
            If IsGmailSet(True, False) Then
                If SetupGmailServer(smtp, mailMsg, True) Then
                    MessageBox.Show("Test Message was sent.  No error was received.",
                                    "Test Message Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
        ' The restore runs whether SetEmail, IsGmailSet or SetupGmailServer returned True or
        ' False, so a test leaves the stored settings as they were.
        Pref.bUseGmail = bOldGmail
        Pref.EmailServer = strOldHost
        Pref.intEmailPort = strOldPort
        Pref.AssignersEmailAddr = strOldFrom
        Pref.EmailPassword = strOldPw
        smtp.Dispose()
    End Sub

    ''' <summary>
    ''' Unchecking HTML calendar files clears and disables calendar embedding; checking it only
    ''' re-enables the option.
    ''' </summary>
    Private Sub chkCalFilesAsHtml_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCalFilesAsHtml.CheckedChanged
        If chkCalFilesAsHtml.Checked = True Then
            chkEmailCalEmbed.Enabled = True
        Else
            chkEmailCalEmbed.Enabled = False
            chkEmailCalEmbed.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Resets only the schedule-option checkboxes on the form; nothing reaches Pref until OK.
    ''' Setting chkCalFilesAsHtml to True re-enables the calendar embed box through its handler.
    ''' </summary>
    Private Sub btnSetDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDefaults.Click

        ' Set Schedule Options Default Values
        chkAlwaysWriteSchedules.Checked = True
        chkTextFilesAsHtml.Checked = True
        chkFlagGameLocDateTimeConflicts.Checked = True
        chkAlwaysExportFullSchedules.Checked = True
        chkEmailTextEmbed.Checked = True
        chkEmailCalEmbed.Checked = True
        chkCalFilesAsHtml.Checked = True
        chkGamesSameTeamWithin60Minutes.Checked = False
    End Sub

    Private Sub chkEnableSqlServer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableSqlServer.CheckedChanged
        SetSSMenus(chkEnableSqlServer.Checked)    ' Set the SS Menus to on (True) or off (false)
    End Sub

    ''' <summary>
    ''' Also switches the main form's SQL Server menu items, so they follow the checkbox at once,
    ''' even before OK is pressed.
    ''' </summary>
    Public Sub SetSSMenus(ByVal bEnable As Boolean)
        frmMain.tsmiOpenSSDB.Enabled = bEnable
        frmMain.tsmiCreateNewSSDB.Enabled = bEnable
        txtLocSSDB.Enabled = bEnable
        txtLocSSServer.Enabled = bEnable
        txtRemSSDB.Enabled = bEnable
        txtRemSSServer.Enabled = bEnable
    End Sub

    Private Sub Label14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label14.Click

    End Sub

    ''' <summary>
    ''' Gmail locks the server and port boxes. Unchecking unlocks them with whatever text they hold,
    ''' which is blank if SetupMenu cleared them.
    ''' </summary>
    Private Sub chkGmailServer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseGmailServer.CheckedChanged
        txtEmailServer.Enabled = Not chkUseGmailServer.Checked
        txtEmailPortNumber.Enabled = Not chkUseGmailServer.Checked
    End Sub

    ''' <summary>
    ''' This handler and the next keep text embedding tied to HTML text files: clearing HTML clears
    ''' embedding, and choosing embedding turns HTML on. Each change can fire the other handler, but
    ''' the states they set agree, so the chain ends after one step.
    ''' </summary>
    Private Sub chkTextFilesAsHtml_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTextFilesAsHtml.CheckedChanged
        If chkTextFilesAsHtml.Checked = False Then
            chkEmailTextEmbed.Checked = False
        End If
    End Sub

    Private Sub chkEmailTextEmbed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEmailTextEmbed.CheckedChanged
        If chkEmailTextEmbed.Checked Then
            chkTextFilesAsHtml.Checked = True
        End If
    End Sub
End Class
