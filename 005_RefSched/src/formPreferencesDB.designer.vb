<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formPreferencesDB
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formPreferencesDB))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHRFee = New System.Windows.Forms.TextBox()
        Me.txtRFee = New System.Windows.Forms.TextBox()
        Me.cmbNumberRefs = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbMaxRefs = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbSport = New System.Windows.Forms.ComboBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkAssignRefs = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnResetAllRefPriv = New System.Windows.Forms.Button()
        Me.cmbRefIDP = New System.Windows.Forms.ComboBox()
        Me.btnResetInternetPasswords = New System.Windows.Forms.Button()
        Me.txtDefPassword = New System.Windows.Forms.TextBox()
        Me.chkSendReminderEmail = New System.Windows.Forms.CheckBox()
        Me.chkInformReminderEmail = New System.Windows.Forms.CheckBox()
        Me.chkInformReminderEmailEvenIfNone = New System.Windows.Forms.CheckBox()
        Me.chkSendAssignmentEmails = New System.Windows.Forms.CheckBox()
        Me.nudReminderDays = New System.Windows.Forms.NumericUpDown()
        Me.chkAutomaticEmailsOff = New System.Windows.Forms.CheckBox()
        Me.gbAutoEmails = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gbInternet = New System.Windows.Forms.GroupBox()
        Me.chkAllowSpectatorLogin = New System.Windows.Forms.CheckBox()
        Me.gbEmailFrom = New System.Windows.Forms.GroupBox()
        Me.btnCopyFromProgramPrefs = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtEmailServer = New System.Windows.Forms.TextBox()
        Me.txtEmailPortNumber = New System.Windows.Forms.TextBox()
        Me.chkUseGmailServer = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtAssignersEmail = New System.Windows.Forms.TextBox()
        Me.txtGmailPassword = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAssignerEmailToAddress = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gbGeneral = New System.Windows.Forms.GroupBox()
        Me.chkPayAsCurrency = New System.Windows.Forms.CheckBox()
        Me.chkShowImagesInGrid = New System.Windows.Forms.CheckBox()
        Me.chkMetric = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDistTimeKey = New System.Windows.Forms.TextBox()
        Me.ddlGridColors = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkRefRoleTitles = New System.Windows.Forms.CheckBox()
        Me.chkUseLeagueDefRefFee = New System.Windows.Forms.CheckBox()
        Me.btnClearAllBlocks = New System.Windows.Forms.Button()
        Me.chkAllowBlocks = New System.Windows.Forms.CheckBox()
        Me.nudGameLength = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkAvailableRefsOnly = New System.Windows.Forms.CheckBox()
        Me.chkIncludeImagesImportExport = New System.Windows.Forms.CheckBox()
        Me.chkShowPlayerList = New System.Windows.Forms.CheckBox()
        Me.btnRenumberDIDs = New System.Windows.Forms.Button()
        Me.chkShowAssGameIDs = New System.Windows.Forms.CheckBox()
        Me.chkShowIDs = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtChapterTitle = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtGenGamSiteMgrEmail = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtOrgType = New System.Windows.Forms.TextBox()
        Me.dtpDefGameTime = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkDisplayWebValues = New System.Windows.Forms.CheckBox()
        Me.chkDisplayAutoEmail = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.gbOKCancel = New System.Windows.Forms.GroupBox()
        CType(Me.nudReminderDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAutoEmails.SuspendLayout()
        Me.gbInternet.SuspendLayout()
        Me.gbEmailFrom.SuspendLayout()
        Me.gbGeneral.SuspendLayout()
        CType(Me.nudGameLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOKCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 22)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Default Ref1 Pay:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 24)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Default Ref2-N Pay:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRFee
        '
        Me.txtHRFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRFee.Location = New System.Drawing.Point(172, 121)
        Me.txtHRFee.Name = "txtHRFee"
        Me.txtHRFee.Size = New System.Drawing.Size(100, 20)
        Me.txtHRFee.TabIndex = 9
        '
        'txtRFee
        '
        Me.txtRFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRFee.Location = New System.Drawing.Point(172, 144)
        Me.txtRFee.Name = "txtRFee"
        Me.txtRFee.Size = New System.Drawing.Size(100, 20)
        Me.txtRFee.TabIndex = 11
        '
        'cmbNumberRefs
        '
        Me.cmbNumberRefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNumberRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNumberRefs.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbNumberRefs.Location = New System.Drawing.Point(172, 97)
        Me.cmbNumberRefs.Name = "cmbNumberRefs"
        Me.cmbNumberRefs.Size = New System.Drawing.Size(100, 21)
        Me.cmbNumberRefs.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmbNumberRefs, "Standard Number of Refs per Game")
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(147, 22)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Default # of Refs:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(147, 22)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Max # of Refs to Allow:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMaxRefs
        '
        Me.cmbMaxRefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaxRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaxRefs.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbMaxRefs.Location = New System.Drawing.Point(172, 73)
        Me.cmbMaxRefs.Name = "cmbMaxRefs"
        Me.cmbMaxRefs.Size = New System.Drawing.Size(100, 21)
        Me.cmbMaxRefs.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbMaxRefs, "Max allowable Refs per Game")
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(19, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 25
        Me.btnOK.Text = "&Ok"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(125, 10)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 26
        Me.btnCancel.Text = "&Cancel"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(147, 24)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Sport:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSport
        '
        Me.cmbSport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSport.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbSport.Location = New System.Drawing.Point(172, 49)
        Me.cmbSport.Name = "cmbSport"
        Me.cmbSport.Size = New System.Drawing.Size(100, 21)
        Me.cmbSport.Sorted = True
        Me.cmbSport.TabIndex = 3
        '
        'HP
        '
        '
        'txtState
        '
        Me.txtState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(172, 212)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(100, 20)
        Me.txtState.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 211)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 23)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Default State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAssignRefs
        '
        Me.chkAssignRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAssignRefs.Location = New System.Drawing.Point(418, 124)
        Me.chkAssignRefs.Name = "chkAssignRefs"
        Me.chkAssignRefs.Size = New System.Drawing.Size(296, 17)
        Me.chkAssignRefs.TabIndex = 16
        Me.chkAssignRefs.Text = "Assign Refs and Teams Required at Game Creation"
        Me.ToolTip1.SetToolTip(Me.chkAssignRefs, "Requires that Refs are Assigned when Game is created")
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(147, 23)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Current Database Directory:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDatabase
        '
        Me.lblDatabase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabase.Location = New System.Drawing.Point(172, 24)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(476, 21)
        Me.lblDatabase.TabIndex = 1
        Me.lblDatabase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnResetAllRefPriv
        '
        Me.btnResetAllRefPriv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetAllRefPriv.Location = New System.Drawing.Point(500, 24)
        Me.btnResetAllRefPriv.Name = "btnResetAllRefPriv"
        Me.btnResetAllRefPriv.Size = New System.Drawing.Size(214, 23)
        Me.btnResetAllRefPriv.TabIndex = 21
        Me.btnResetAllRefPriv.Text = "Change All Ref IDPs to this Value"
        Me.ToolTip1.SetToolTip(Me.btnResetAllRefPriv, "This will set all Refs 'Internet Display Privilege' to the Drop Down's Value")
        Me.btnResetAllRefPriv.UseVisualStyleBackColor = True
        '
        'cmbRefIDP
        '
        Me.cmbRefIDP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRefIDP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRefIDP.FormattingEnabled = True
        Me.cmbRefIDP.Items.AddRange(New Object() {"View Own Schedule", "View Own Schedule and All Team Schedules", "View All Ref and Team Schedules"})
        Me.cmbRefIDP.Location = New System.Drawing.Point(238, 26)
        Me.cmbRefIDP.Name = "cmbRefIDP"
        Me.cmbRefIDP.Size = New System.Drawing.Size(256, 21)
        Me.cmbRefIDP.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.cmbRefIDP, "Select the default 'Internet Display Privilege' for new Refs")
        '
        'btnResetInternetPasswords
        '
        Me.btnResetInternetPasswords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetInternetPasswords.Location = New System.Drawing.Point(344, 53)
        Me.btnResetInternetPasswords.Name = "btnResetInternetPasswords"
        Me.btnResetInternetPasswords.Size = New System.Drawing.Size(282, 23)
        Me.btnResetInternetPasswords.TabIndex = 24
        Me.btnResetInternetPasswords.Text = "Change All Internet Passwords to this Value"
        Me.ToolTip1.SetToolTip(Me.btnResetInternetPasswords, "This will set all 'Internet Password' to the entered Value")
        Me.btnResetInternetPasswords.UseVisualStyleBackColor = True
        '
        'txtDefPassword
        '
        Me.txtDefPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefPassword.Location = New System.Drawing.Point(238, 55)
        Me.txtDefPassword.Name = "txtDefPassword"
        Me.txtDefPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtDefPassword.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtDefPassword, "Set the default Password used by the Ref to display his/her Schedule on the Inter" & _
        "net")
        '
        'chkSendReminderEmail
        '
        Me.chkSendReminderEmail.Checked = True
        Me.chkSendReminderEmail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSendReminderEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendReminderEmail.Location = New System.Drawing.Point(46, 41)
        Me.chkSendReminderEmail.Name = "chkSendReminderEmail"
        Me.chkSendReminderEmail.Size = New System.Drawing.Size(258, 24)
        Me.chkSendReminderEmail.TabIndex = 28
        Me.chkSendReminderEmail.Text = "Send Reminder Email to Refs when less than"
        Me.ToolTip1.SetToolTip(Me.chkSendReminderEmail, "Send Game Reminder Emails when Game start time is within selected time span.")
        '
        'chkInformReminderEmail
        '
        Me.chkInformReminderEmail.Checked = True
        Me.chkInformReminderEmail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInformReminderEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInformReminderEmail.Location = New System.Drawing.Point(78, 65)
        Me.chkInformReminderEmail.Name = "chkInformReminderEmail"
        Me.chkInformReminderEmail.Size = New System.Drawing.Size(327, 24)
        Me.chkInformReminderEmail.TabIndex = 29
        Me.chkInformReminderEmail.Text = "Inform Assigner when Reminder Emails are Sent"
        Me.ToolTip1.SetToolTip(Me.chkInformReminderEmail, "Display a message in Ref Scheduler when Reminder Emails are Sent")
        '
        'chkInformReminderEmailEvenIfNone
        '
        Me.chkInformReminderEmailEvenIfNone.Checked = True
        Me.chkInformReminderEmailEvenIfNone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInformReminderEmailEvenIfNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInformReminderEmailEvenIfNone.Location = New System.Drawing.Point(118, 89)
        Me.chkInformReminderEmailEvenIfNone.Name = "chkInformReminderEmailEvenIfNone"
        Me.chkInformReminderEmailEvenIfNone.Size = New System.Drawing.Size(415, 24)
        Me.chkInformReminderEmailEvenIfNone.TabIndex = 30
        Me.chkInformReminderEmailEvenIfNone.Text = "Inform Assigner when Reminder Emails are Checked (even if none are sent)"
        Me.ToolTip1.SetToolTip(Me.chkInformReminderEmailEvenIfNone, "Display a message in Ref Scheduler whenever Reminder Emails are Checked")
        '
        'chkSendAssignmentEmails
        '
        Me.chkSendAssignmentEmails.Checked = True
        Me.chkSendAssignmentEmails.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSendAssignmentEmails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendAssignmentEmails.Location = New System.Drawing.Point(46, 113)
        Me.chkSendAssignmentEmails.Name = "chkSendAssignmentEmails"
        Me.chkSendAssignmentEmails.Size = New System.Drawing.Size(415, 24)
        Me.chkSendAssignmentEmails.TabIndex = 31
        Me.chkSendAssignmentEmails.Text = "Send Emails to Refs Automatically when Assignments are Made or Changed"
        Me.ToolTip1.SetToolTip(Me.chkSendAssignmentEmails, "Send an Email to Refs when New Assignments are Made, Changed, or Reassigned")
        '
        'nudReminderDays
        '
        Me.nudReminderDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudReminderDays.Location = New System.Drawing.Point(302, 41)
        Me.nudReminderDays.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudReminderDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudReminderDays.Name = "nudReminderDays"
        Me.nudReminderDays.Size = New System.Drawing.Size(40, 20)
        Me.nudReminderDays.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.nudReminderDays, "Number of 24 hour time spans before Game start time")
        Me.nudReminderDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkAutomaticEmailsOff
        '
        Me.chkAutomaticEmailsOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomaticEmailsOff.Location = New System.Drawing.Point(17, 19)
        Me.chkAutomaticEmailsOff.Name = "chkAutomaticEmailsOff"
        Me.chkAutomaticEmailsOff.Size = New System.Drawing.Size(444, 16)
        Me.chkAutomaticEmailsOff.TabIndex = 36
        Me.chkAutomaticEmailsOff.Text = "All Off"
        Me.ToolTip1.SetToolTip(Me.chkAutomaticEmailsOff, "Turn Off All Automatic Emails")
        '
        'gbAutoEmails
        '
        Me.gbAutoEmails.Controls.Add(Me.chkAutomaticEmailsOff)
        Me.gbAutoEmails.Controls.Add(Me.Label12)
        Me.gbAutoEmails.Controls.Add(Me.nudReminderDays)
        Me.gbAutoEmails.Controls.Add(Me.chkSendAssignmentEmails)
        Me.gbAutoEmails.Controls.Add(Me.chkInformReminderEmailEvenIfNone)
        Me.gbAutoEmails.Controls.Add(Me.chkInformReminderEmail)
        Me.gbAutoEmails.Controls.Add(Me.chkSendReminderEmail)
        Me.gbAutoEmails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAutoEmails.Location = New System.Drawing.Point(14, 399)
        Me.gbAutoEmails.Name = "gbAutoEmails"
        Me.gbAutoEmails.Size = New System.Drawing.Size(727, 148)
        Me.gbAutoEmails.TabIndex = 32
        Me.gbAutoEmails.TabStop = False
        Me.gbAutoEmails.Text = "Automatic Emails Settings"
        Me.ToolTip1.SetToolTip(Me.gbAutoEmails, "Automatic Emails Settings")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(348, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(137, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Day(s) Before Game Begins"
        '
        'gbInternet
        '
        Me.gbInternet.Controls.Add(Me.chkAllowSpectatorLogin)
        Me.gbInternet.Controls.Add(Me.gbEmailFrom)
        Me.gbInternet.Controls.Add(Me.Label15)
        Me.gbInternet.Controls.Add(Me.txtAssignerEmailToAddress)
        Me.gbInternet.Controls.Add(Me.cmbRefIDP)
        Me.gbInternet.Controls.Add(Me.txtDefPassword)
        Me.gbInternet.Controls.Add(Me.Label11)
        Me.gbInternet.Controls.Add(Me.btnResetAllRefPriv)
        Me.gbInternet.Controls.Add(Me.btnResetInternetPasswords)
        Me.gbInternet.Controls.Add(Me.Label10)
        Me.gbInternet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbInternet.Location = New System.Drawing.Point(14, 583)
        Me.gbInternet.Name = "gbInternet"
        Me.gbInternet.Size = New System.Drawing.Size(727, 302)
        Me.gbInternet.TabIndex = 37
        Me.gbInternet.TabStop = False
        Me.gbInternet.Text = "Additional Values Imported and Exported to 'Ref Scheduler Web Version'"
        Me.ToolTip1.SetToolTip(Me.gbInternet, "This section's information is only used if the Database/Chapter is uploaded to a " & _
        "Web Database")
        Me.gbInternet.Visible = False
        '
        'chkAllowSpectatorLogin
        '
        Me.chkAllowSpectatorLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowSpectatorLogin.Location = New System.Drawing.Point(238, 82)
        Me.chkAllowSpectatorLogin.Name = "chkAllowSpectatorLogin"
        Me.chkAllowSpectatorLogin.Size = New System.Drawing.Size(415, 24)
        Me.chkAllowSpectatorLogin.TabIndex = 32
        Me.chkAllowSpectatorLogin.Text = "Allow Spectator Login - 'View Schedule'"
        Me.ToolTip1.SetToolTip(Me.chkAllowSpectatorLogin, "on Ref Scheduler 'Web' Version's Login page")
        '
        'gbEmailFrom
        '
        Me.gbEmailFrom.Controls.Add(Me.btnCopyFromProgramPrefs)
        Me.gbEmailFrom.Controls.Add(Me.Label16)
        Me.gbEmailFrom.Controls.Add(Me.Label17)
        Me.gbEmailFrom.Controls.Add(Me.txtEmailServer)
        Me.gbEmailFrom.Controls.Add(Me.txtEmailPortNumber)
        Me.gbEmailFrom.Controls.Add(Me.chkUseGmailServer)
        Me.gbEmailFrom.Controls.Add(Me.Label18)
        Me.gbEmailFrom.Controls.Add(Me.Label19)
        Me.gbEmailFrom.Controls.Add(Me.txtAssignersEmail)
        Me.gbEmailFrom.Controls.Add(Me.txtGmailPassword)
        Me.gbEmailFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEmailFrom.Location = New System.Drawing.Point(29, 106)
        Me.gbEmailFrom.Name = "gbEmailFrom"
        Me.gbEmailFrom.Size = New System.Drawing.Size(667, 155)
        Me.gbEmailFrom.TabIndex = 27
        Me.gbEmailFrom.TabStop = False
        Me.gbEmailFrom.Text = "Web Version Emails Sent From..."
        Me.ToolTip1.SetToolTip(Me.gbEmailFrom, "'Emails From' settings used by the Web Version.")
        '
        'btnCopyFromProgramPrefs
        '
        Me.btnCopyFromProgramPrefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyFromProgramPrefs.Location = New System.Drawing.Point(469, 81)
        Me.btnCopyFromProgramPrefs.Name = "btnCopyFromProgramPrefs"
        Me.btnCopyFromProgramPrefs.Size = New System.Drawing.Size(161, 25)
        Me.btnCopyFromProgramPrefs.TabIndex = 83
        Me.btnCopyFromProgramPrefs.Text = "&Copy From 'Program Prefs.'"
        Me.ToolTip1.SetToolTip(Me.btnCopyFromProgramPrefs, "Copy Email From values in Program Preferences")
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 66)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(192, 22)
        Me.Label16.TabIndex = 82
        Me.Label16.Text = "Host Email Server Port Number:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(195, 22)
        Me.Label17.TabIndex = 80
        Me.Label17.Text = "Host Email Server Name/IP Address:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmailServer
        '
        Me.txtEmailServer.Enabled = False
        Me.txtEmailServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailServer.Location = New System.Drawing.Point(209, 44)
        Me.txtEmailServer.Name = "txtEmailServer"
        Me.txtEmailServer.Size = New System.Drawing.Size(254, 20)
        Me.txtEmailServer.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtEmailServer, "Email Host Server")
        '
        'txtEmailPortNumber
        '
        Me.txtEmailPortNumber.Enabled = False
        Me.txtEmailPortNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailPortNumber.Location = New System.Drawing.Point(209, 68)
        Me.txtEmailPortNumber.Name = "txtEmailPortNumber"
        Me.txtEmailPortNumber.Size = New System.Drawing.Size(254, 20)
        Me.txtEmailPortNumber.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtEmailPortNumber, "Email Port Number")
        '
        'chkUseGmailServer
        '
        Me.chkUseGmailServer.AutoSize = True
        Me.chkUseGmailServer.Checked = True
        Me.chkUseGmailServer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseGmailServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseGmailServer.Location = New System.Drawing.Point(209, 19)
        Me.chkUseGmailServer.Name = "chkUseGmailServer"
        Me.chkUseGmailServer.Size = New System.Drawing.Size(218, 17)
        Me.chkUseGmailServer.TabIndex = 2
        Me.chkUseGmailServer.Text = "Use Google Gmail Host Servers for Email"
        Me.ToolTip1.SetToolTip(Me.chkUseGmailServer, "Email is sent from Google Gmail Servers, otherwise specify Other Server")
        Me.chkUseGmailServer.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(71, 120)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(134, 22)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Email Password:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(10, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(195, 22)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Email Sent From Address:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAssignersEmail
        '
        Me.txtAssignersEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssignersEmail.Location = New System.Drawing.Point(209, 98)
        Me.txtAssignersEmail.Name = "txtAssignersEmail"
        Me.txtAssignersEmail.Size = New System.Drawing.Size(254, 20)
        Me.txtAssignersEmail.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtAssignersEmail, "Email Address - must be Gmail if Gmail Servers are used")
        '
        'txtGmailPassword
        '
        Me.txtGmailPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGmailPassword.Location = New System.Drawing.Point(209, 122)
        Me.txtGmailPassword.Name = "txtGmailPassword"
        Me.txtGmailPassword.Size = New System.Drawing.Size(254, 20)
        Me.txtGmailPassword.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtGmailPassword, "Email Password")
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(61, 268)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(171, 22)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Assigner's 'Email To' Address:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAssignerEmailToAddress
        '
        Me.txtAssignerEmailToAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssignerEmailToAddress.Location = New System.Drawing.Point(238, 270)
        Me.txtAssignerEmailToAddress.MaxLength = 100
        Me.txtAssignerEmailToAddress.Name = "txtAssignerEmailToAddress"
        Me.txtAssignerEmailToAddress.Size = New System.Drawing.Size(256, 20)
        Me.txtAssignerEmailToAddress.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.txtAssignerEmailToAddress, "Assigners Email Address to receive 'Turnbacks Sent by Refs from Web Version'")
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(26, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(206, 23)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Default 'Internet Password'"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(26, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(206, 23)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Default Ref 'Internet Display Privilege':"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbGeneral
        '
        Me.gbGeneral.Controls.Add(Me.chkPayAsCurrency)
        Me.gbGeneral.Controls.Add(Me.chkShowImagesInGrid)
        Me.gbGeneral.Controls.Add(Me.chkMetric)
        Me.gbGeneral.Controls.Add(Me.Label22)
        Me.gbGeneral.Controls.Add(Me.txtDistTimeKey)
        Me.gbGeneral.Controls.Add(Me.ddlGridColors)
        Me.gbGeneral.Controls.Add(Me.Label21)
        Me.gbGeneral.Controls.Add(Me.chkRefRoleTitles)
        Me.gbGeneral.Controls.Add(Me.chkUseLeagueDefRefFee)
        Me.gbGeneral.Controls.Add(Me.btnClearAllBlocks)
        Me.gbGeneral.Controls.Add(Me.chkAllowBlocks)
        Me.gbGeneral.Controls.Add(Me.nudGameLength)
        Me.gbGeneral.Controls.Add(Me.Label20)
        Me.gbGeneral.Controls.Add(Me.chkAvailableRefsOnly)
        Me.gbGeneral.Controls.Add(Me.chkIncludeImagesImportExport)
        Me.gbGeneral.Controls.Add(Me.chkShowPlayerList)
        Me.gbGeneral.Controls.Add(Me.btnRenumberDIDs)
        Me.gbGeneral.Controls.Add(Me.chkShowAssGameIDs)
        Me.gbGeneral.Controls.Add(Me.chkShowIDs)
        Me.gbGeneral.Controls.Add(Me.Label14)
        Me.gbGeneral.Controls.Add(Me.txtChapterTitle)
        Me.gbGeneral.Controls.Add(Me.Label13)
        Me.gbGeneral.Controls.Add(Me.txtGenGamSiteMgrEmail)
        Me.gbGeneral.Controls.Add(Me.Label7)
        Me.gbGeneral.Controls.Add(Me.txtOrgType)
        Me.gbGeneral.Controls.Add(Me.Label4)
        Me.gbGeneral.Controls.Add(Me.Label1)
        Me.gbGeneral.Controls.Add(Me.chkAssignRefs)
        Me.gbGeneral.Controls.Add(Me.cmbMaxRefs)
        Me.gbGeneral.Controls.Add(Me.Label2)
        Me.gbGeneral.Controls.Add(Me.Label5)
        Me.gbGeneral.Controls.Add(Me.lblDatabase)
        Me.gbGeneral.Controls.Add(Me.dtpDefGameTime)
        Me.gbGeneral.Controls.Add(Me.txtState)
        Me.gbGeneral.Controls.Add(Me.Label3)
        Me.gbGeneral.Controls.Add(Me.txtHRFee)
        Me.gbGeneral.Controls.Add(Me.cmbSport)
        Me.gbGeneral.Controls.Add(Me.Label8)
        Me.gbGeneral.Controls.Add(Me.Label9)
        Me.gbGeneral.Controls.Add(Me.Label6)
        Me.gbGeneral.Controls.Add(Me.cmbNumberRefs)
        Me.gbGeneral.Controls.Add(Me.txtRFee)
        Me.gbGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGeneral.Location = New System.Drawing.Point(14, 12)
        Me.gbGeneral.Name = "gbGeneral"
        Me.gbGeneral.Size = New System.Drawing.Size(727, 355)
        Me.gbGeneral.TabIndex = 37
        Me.gbGeneral.TabStop = False
        Me.gbGeneral.Text = "General Settings"
        Me.ToolTip1.SetToolTip(Me.gbGeneral, "General Settings")
        '
        'chkPayAsCurrency
        '
        Me.chkPayAsCurrency.AutoSize = True
        Me.chkPayAsCurrency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPayAsCurrency.Location = New System.Drawing.Point(171, 189)
        Me.chkPayAsCurrency.Name = "chkPayAsCurrency"
        Me.chkPayAsCurrency.Size = New System.Drawing.Size(140, 17)
        Me.chkPayAsCurrency.TabIndex = 93
        Me.chkPayAsCurrency.Text = "Display Pay as Currency"
        Me.ToolTip1.SetToolTip(Me.chkPayAsCurrency, "Display Pay as Currency (with leading $)")
        Me.chkPayAsCurrency.UseVisualStyleBackColor = True
        '
        'chkShowImagesInGrid
        '
        Me.chkShowImagesInGrid.AutoSize = True
        Me.chkShowImagesInGrid.Checked = True
        Me.chkShowImagesInGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowImagesInGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowImagesInGrid.Location = New System.Drawing.Point(172, 333)
        Me.chkShowImagesInGrid.Name = "chkShowImagesInGrid"
        Me.chkShowImagesInGrid.Size = New System.Drawing.Size(128, 17)
        Me.chkShowImagesInGrid.TabIndex = 92
        Me.chkShowImagesInGrid.Text = "Show Images in Grids"
        Me.ToolTip1.SetToolTip(Me.chkShowImagesInGrid, "Show Images in ALLList (Refs and Players) Grids")
        Me.chkShowImagesInGrid.UseVisualStyleBackColor = True
        '
        'chkMetric
        '
        Me.chkMetric.AutoSize = True
        Me.chkMetric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMetric.Location = New System.Drawing.Point(418, 311)
        Me.chkMetric.Name = "chkMetric"
        Me.chkMetric.Size = New System.Drawing.Size(266, 17)
        Me.chkMetric.TabIndex = 91
        Me.chkMetric.Text = "Display Distance Refs Address to Game Site in km."
        Me.ToolTip1.SetToolTip(Me.chkMetric, "Otherwise in Miles")
        Me.chkMetric.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(282, 280)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(136, 22)
        Me.Label22.TabIndex = 89
        Me.Label22.Text = "Distance Matrix Key:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDistTimeKey
        '
        Me.txtDistTimeKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistTimeKey.Location = New System.Drawing.Point(418, 282)
        Me.txtDistTimeKey.MaxLength = 60
        Me.txtDistTimeKey.Name = "txtDistTimeKey"
        Me.txtDistTimeKey.Size = New System.Drawing.Size(185, 20)
        Me.txtDistTimeKey.TabIndex = 90
        Me.ToolTip1.SetToolTip(Me.txtDistTimeKey, "Google Distance Matrix Key, obtainable from Google")
        '
        'ddlGridColors
        '
        Me.ddlGridColors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGridColors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGridColors.Location = New System.Drawing.Point(172, 308)
        Me.ddlGridColors.Name = "ddlGridColors"
        Me.ddlGridColors.Size = New System.Drawing.Size(100, 21)
        Me.ddlGridColors.Sorted = True
        Me.ddlGridColors.TabIndex = 88
        Me.ToolTip1.SetToolTip(Me.ddlGridColors, "Date Display Format")
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(61, 307)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(106, 22)
        Me.Label21.TabIndex = 87
        Me.Label21.Text = "Grid Colors:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRefRoleTitles
        '
        Me.chkRefRoleTitles.AutoSize = True
        Me.chkRefRoleTitles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRefRoleTitles.Location = New System.Drawing.Point(418, 262)
        Me.chkRefRoleTitles.Name = "chkRefRoleTitles"
        Me.chkRefRoleTitles.Size = New System.Drawing.Size(160, 17)
        Me.chkRefRoleTitles.TabIndex = 72
        Me.chkRefRoleTitles.Text = "Use Ref Role Titles by Sport"
        Me.ToolTip1.SetToolTip(Me.chkRefRoleTitles, "Titles such as Ump, Center, Linesman, etc.")
        Me.chkRefRoleTitles.UseVisualStyleBackColor = True
        '
        'chkUseLeagueDefRefFee
        '
        Me.chkUseLeagueDefRefFee.AutoSize = True
        Me.chkUseLeagueDefRefFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseLeagueDefRefFee.Location = New System.Drawing.Point(172, 170)
        Me.chkUseLeagueDefRefFee.Name = "chkUseLeagueDefRefFee"
        Me.chkUseLeagueDefRefFee.Size = New System.Drawing.Size(167, 17)
        Me.chkUseLeagueDefRefFee.TabIndex = 71
        Me.chkUseLeagueDefRefFee.Text = "Use League Default Ref Fees"
        Me.ToolTip1.SetToolTip(Me.chkUseLeagueDefRefFee, "Use Default Ref Fees from Leagues (instead of general Defaults)")
        Me.chkUseLeagueDefRefFee.UseVisualStyleBackColor = True
        '
        'btnClearAllBlocks
        '
        Me.btnClearAllBlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAllBlocks.Location = New System.Drawing.Point(600, 236)
        Me.btnClearAllBlocks.Name = "btnClearAllBlocks"
        Me.btnClearAllBlocks.Size = New System.Drawing.Size(100, 23)
        Me.btnClearAllBlocks.TabIndex = 70
        Me.btnClearAllBlocks.Text = "Clear All Blocks"
        Me.ToolTip1.SetToolTip(Me.btnClearAllBlocks, "Delete All Blocks and Preferences for All Refs and ADs")
        Me.btnClearAllBlocks.UseVisualStyleBackColor = True
        '
        'chkAllowBlocks
        '
        Me.chkAllowBlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowBlocks.Location = New System.Drawing.Point(418, 240)
        Me.chkAllowBlocks.Name = "chkAllowBlocks"
        Me.chkAllowBlocks.Size = New System.Drawing.Size(176, 17)
        Me.chkAllowBlocks.TabIndex = 69
        Me.chkAllowBlocks.Text = "Allow Blocks and Preferences"
        Me.ToolTip1.SetToolTip(Me.chkAllowBlocks, "Allow Refs to Block: Other Refs, Organizations, Teams, and Sites")
        '
        'nudGameLength
        '
        Me.nudGameLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudGameLength.Location = New System.Drawing.Point(172, 259)
        Me.nudGameLength.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudGameLength.Name = "nudGameLength"
        Me.nudGameLength.Size = New System.Drawing.Size(100, 20)
        Me.nudGameLength.TabIndex = 68
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 256)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(161, 23)
        Me.Label20.TabIndex = 67
        Me.Label20.Text = "Def. Game Length in Minutes:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAvailableRefsOnly
        '
        Me.chkAvailableRefsOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAvailableRefsOnly.Location = New System.Drawing.Point(172, 285)
        Me.chkAvailableRefsOnly.Name = "chkAvailableRefsOnly"
        Me.chkAvailableRefsOnly.Size = New System.Drawing.Size(151, 17)
        Me.chkAvailableRefsOnly.TabIndex = 66
        Me.chkAvailableRefsOnly.Text = "Available Refs Only"
        Me.ToolTip1.SetToolTip(Me.chkAvailableRefsOnly, "Initial Display of Ref Selection for Game Assignments")
        '
        'chkIncludeImagesImportExport
        '
        Me.chkIncludeImagesImportExport.AutoSize = True
        Me.chkIncludeImagesImportExport.Checked = True
        Me.chkIncludeImagesImportExport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncludeImagesImportExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeImagesImportExport.Location = New System.Drawing.Point(418, 215)
        Me.chkIncludeImagesImportExport.Name = "chkIncludeImagesImportExport"
        Me.chkIncludeImagesImportExport.Size = New System.Drawing.Size(176, 17)
        Me.chkIncludeImagesImportExport.TabIndex = 65
        Me.chkIncludeImagesImportExport.Text = "Include Images in Import/Export"
        Me.ToolTip1.SetToolTip(Me.chkIncludeImagesImportExport, "Otherwise Import/Export all except the Images")
        Me.chkIncludeImagesImportExport.UseVisualStyleBackColor = True
        '
        'chkShowPlayerList
        '
        Me.chkShowPlayerList.AutoSize = True
        Me.chkShowPlayerList.Checked = True
        Me.chkShowPlayerList.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowPlayerList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowPlayerList.Location = New System.Drawing.Point(418, 189)
        Me.chkShowPlayerList.Name = "chkShowPlayerList"
        Me.chkShowPlayerList.Size = New System.Drawing.Size(147, 17)
        Me.chkShowPlayerList.TabIndex = 64
        Me.chkShowPlayerList.Text = "Show Player Info/Options"
        Me.ToolTip1.SetToolTip(Me.chkShowPlayerList, "Show Player Tab in AllList form, Menus items, and Options")
        Me.chkShowPlayerList.UseVisualStyleBackColor = True
        '
        'btnRenumberDIDs
        '
        Me.btnRenumberDIDs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRenumberDIDs.Location = New System.Drawing.Point(595, 141)
        Me.btnRenumberDIDs.Name = "btnRenumberDIDs"
        Me.btnRenumberDIDs.Size = New System.Drawing.Size(105, 23)
        Me.btnRenumberDIDs.TabIndex = 63
        Me.btnRenumberDIDs.Text = "&Renumber DIDs"
        Me.btnRenumberDIDs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnRenumberDIDs, "Renumber the Display IDs (DIDs) for all {Subject} Lists (Refs, Teams, Games, etc." & _
        ") (RID, TID, GID, etc.) (1-N)")
        '
        'chkShowAssGameIDs
        '
        Me.chkShowAssGameIDs.AutoSize = True
        Me.chkShowAssGameIDs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowAssGameIDs.Location = New System.Drawing.Point(418, 170)
        Me.chkShowAssGameIDs.Name = "chkShowAssGameIDs"
        Me.chkShowAssGameIDs.Size = New System.Drawing.Size(212, 17)
        Me.chkShowAssGameIDs.TabIndex = 62
        Me.chkShowAssGameIDs.Text = "Show AllList Assignment Grid Game IDs"
        Me.ToolTip1.SetToolTip(Me.chkShowAssGameIDs, "Show Game IDs in AllList Assignment Grid")
        Me.chkShowAssGameIDs.UseVisualStyleBackColor = True
        '
        'chkShowIDs
        '
        Me.chkShowIDs.AutoSize = True
        Me.chkShowIDs.Enabled = False
        Me.chkShowIDs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowIDs.Location = New System.Drawing.Point(418, 147)
        Me.chkShowIDs.Name = "chkShowIDs"
        Me.chkShowIDs.Size = New System.Drawing.Size(171, 17)
        Me.chkShowIDs.TabIndex = 61
        Me.chkShowIDs.Text = "Show Subject Item Display IDs"
        Me.ToolTip1.SetToolTip(Me.chkShowIDs, "Show item Display IDs for Refs, Teams, Games, etc.")
        Me.chkShowIDs.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(282, 97)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 22)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Chapter Title:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtChapterTitle
        '
        Me.txtChapterTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChapterTitle.Location = New System.Drawing.Point(418, 98)
        Me.txtChapterTitle.MaxLength = 60
        Me.txtChapterTitle.Name = "txtChapterTitle"
        Me.txtChapterTitle.Size = New System.Drawing.Size(185, 20)
        Me.txtChapterTitle.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.txtChapterTitle, "Used to Title Chapter in Web Version")
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(279, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 22)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "GameSite Manager Email:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGenGamSiteMgrEmail
        '
        Me.txtGenGamSiteMgrEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGenGamSiteMgrEmail.Location = New System.Drawing.Point(418, 74)
        Me.txtGenGamSiteMgrEmail.MaxLength = 100
        Me.txtGenGamSiteMgrEmail.Name = "txtGenGamSiteMgrEmail"
        Me.txtGenGamSiteMgrEmail.Size = New System.Drawing.Size(185, 20)
        Me.txtGenGamSiteMgrEmail.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.txtGenGamSiteMgrEmail, "For General Use GameSites - Available to all Organizations")
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(282, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 22)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Organization Type:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrgType
        '
        Me.txtOrgType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrgType.Location = New System.Drawing.Point(418, 50)
        Me.txtOrgType.MaxLength = 100
        Me.txtOrgType.Name = "txtOrgType"
        Me.txtOrgType.Size = New System.Drawing.Size(185, 20)
        Me.txtOrgType.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.txtOrgType, "School/Club/Group...")
        '
        'dtpDefGameTime
        '
        Me.dtpDefGameTime.CustomFormat = ""
        Me.dtpDefGameTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDefGameTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDefGameTime.Location = New System.Drawing.Point(172, 235)
        Me.dtpDefGameTime.Name = "dtpDefGameTime"
        Me.dtpDefGameTime.ShowUpDown = True
        Me.dtpDefGameTime.Size = New System.Drawing.Size(100, 20)
        Me.dtpDefGameTime.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(20, 233)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(147, 24)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Default Starting Game Time:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(581, 142)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 23)
        Me.Button1.TabIndex = 63
        Me.Button1.Text = "&Renumber DIDs"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Button1, "Renumber the Display IDs (DIDs) for all {Subject} Lists (Refs, Teams, Games, etc." & _
        ") (RID, TID, GID, etc.) (1-N)")
        '
        'chkDisplayWebValues
        '
        Me.chkDisplayWebValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisplayWebValues.Location = New System.Drawing.Point(14, 553)
        Me.chkDisplayWebValues.Name = "chkDisplayWebValues"
        Me.chkDisplayWebValues.Size = New System.Drawing.Size(418, 24)
        Me.chkDisplayWebValues.TabIndex = 38
        Me.chkDisplayWebValues.Text = "Display Additional Values Imported and Exported to the Web Version"
        Me.ToolTip1.SetToolTip(Me.chkDisplayWebValues, "Display Values used by 'Ref Scheduler Web Version' when Database is Imported to t" & _
        "he Web.")
        '
        'chkDisplayAutoEmail
        '
        Me.chkDisplayAutoEmail.Checked = True
        Me.chkDisplayAutoEmail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayAutoEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisplayAutoEmail.Location = New System.Drawing.Point(14, 373)
        Me.chkDisplayAutoEmail.Name = "chkDisplayAutoEmail"
        Me.chkDisplayAutoEmail.Size = New System.Drawing.Size(338, 24)
        Me.chkDisplayAutoEmail.TabIndex = 41
        Me.chkDisplayAutoEmail.Text = "Display Automatic Emails Settings"
        Me.ToolTip1.SetToolTip(Me.chkDisplayAutoEmail, "Display Auto Emails Settings")
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(231, 10)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 27
        Me.btnHelp.Text = "&Help"
        '
        'gbOKCancel
        '
        Me.gbOKCancel.Controls.Add(Me.btnHelp)
        Me.gbOKCancel.Controls.Add(Me.btnOK)
        Me.gbOKCancel.Controls.Add(Me.btnCancel)
        Me.gbOKCancel.Location = New System.Drawing.Point(215, 892)
        Me.gbOKCancel.Name = "gbOKCancel"
        Me.gbOKCancel.Size = New System.Drawing.Size(324, 39)
        Me.gbOKCancel.TabIndex = 39
        Me.gbOKCancel.TabStop = False
        '
        'formPreferencesDB
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(755, 933)
        Me.Controls.Add(Me.chkDisplayAutoEmail)
        Me.Controls.Add(Me.gbOKCancel)
        Me.Controls.Add(Me.chkDisplayWebValues)
        Me.Controls.Add(Me.gbGeneral)
        Me.Controls.Add(Me.gbInternet)
        Me.Controls.Add(Me.gbAutoEmails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HP.SetHelpKeyword(Me, "Preferences")
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HP.SetHelpString(Me, "Preferences")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formPreferencesDB"
        Me.HP.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Current Database Preferences"
        CType(Me.nudReminderDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAutoEmails.ResumeLayout(False)
        Me.gbAutoEmails.PerformLayout()
        Me.gbInternet.ResumeLayout(False)
        Me.gbInternet.PerformLayout()
        Me.gbEmailFrom.ResumeLayout(False)
        Me.gbEmailFrom.PerformLayout()
        Me.gbGeneral.ResumeLayout(False)
        Me.gbGeneral.PerformLayout()
        CType(Me.nudGameLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOKCancel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClearAllBlocks As System.Windows.Forms.Button
    Friend WithEvents chkAllowBlocks As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseLeagueDefRefFee As System.Windows.Forms.CheckBox
    Friend WithEvents chkRefRoleTitles As System.Windows.Forms.CheckBox
    Friend WithEvents ddlGridColors As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkMetric As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDistTimeKey As System.Windows.Forms.TextBox
    Friend WithEvents chkShowImagesInGrid As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayAsCurrency As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpDefGameTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbRefIDP As System.Windows.Forms.ComboBox
    Friend WithEvents btnResetAllRefPriv As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnResetInternetPasswords As System.Windows.Forms.Button
    Friend WithEvents txtDefPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkSendReminderEmail As System.Windows.Forms.CheckBox
    Friend WithEvents chkInformReminderEmail As System.Windows.Forms.CheckBox
    Friend WithEvents chkInformReminderEmailEvenIfNone As System.Windows.Forms.CheckBox
    Friend WithEvents chkSendAssignmentEmails As System.Windows.Forms.CheckBox
    Friend WithEvents gbAutoEmails As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudReminderDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAutomaticEmailsOff As System.Windows.Forms.CheckBox
    Friend WithEvents gbInternet As System.Windows.Forms.GroupBox
    Friend WithEvents gbGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOrgType As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtGenGamSiteMgrEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtChapterTitle As System.Windows.Forms.TextBox
    Friend WithEvents chkShowIDs As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAssGameIDs As System.Windows.Forms.CheckBox
    Friend WithEvents btnRenumberDIDs As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtAssignerEmailToAddress As System.Windows.Forms.TextBox
    Friend WithEvents gbEmailFrom As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtEmailServer As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailPortNumber As System.Windows.Forms.TextBox
    Friend WithEvents chkUseGmailServer As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtAssignersEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtGmailPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyFromProgramPrefs As System.Windows.Forms.Button
    Friend WithEvents chkDisplayWebValues As System.Windows.Forms.CheckBox
    Friend WithEvents gbOKCancel As System.Windows.Forms.GroupBox
    Friend WithEvents chkDisplayAutoEmail As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPlayerList As CheckBox
    Friend WithEvents chkIncludeImagesImportExport As CheckBox
    Friend WithEvents chkAllowSpectatorLogin As CheckBox
    Friend WithEvents chkAvailableRefsOnly As CheckBox
    Friend WithEvents nudGameLength As NumericUpDown
    Friend WithEvents Label20 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtHRFee As TextBox
    Friend WithEvents txtRFee As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbNumberRefs As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbMaxRefs As ComboBox
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbSport As ComboBox
    Friend WithEvents HP As HelpProvider
    Friend WithEvents txtState As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents chkAssignRefs As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents lblDatabase As Label
End Class
