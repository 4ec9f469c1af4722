<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formPreferencesProg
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formPreferencesProg))
        Me.btnTSBrowse = New System.Windows.Forms.Button()
        Me.btnRSBrowse = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblTSDir = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblRSDir = New System.Windows.Forms.Label()
        Me.txtGmailPassword = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAssignersEmail = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnDBDir = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDBDir = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbExcelXls = New System.Windows.Forms.RadioButton()
        Me.rbExcelXlsx = New System.Windows.Forms.RadioButton()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.btnTestEmail = New System.Windows.Forms.Button()
        Me.chkAlwaysWriteSchedules = New System.Windows.Forms.CheckBox()
        Me.chkTextFilesAsHtml = New System.Windows.Forms.CheckBox()
        Me.chkFlagGameLocDateTimeConflicts = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkAlwaysExportFullSchedules = New System.Windows.Forms.CheckBox()
        Me.chkEmailTextEmbed = New System.Windows.Forms.CheckBox()
        Me.chkCalFilesAsHtml = New System.Windows.Forms.CheckBox()
        Me.chkEmailCalEmbed = New System.Windows.Forms.CheckBox()
        Me.btnSetDefaults = New System.Windows.Forms.Button()
        Me.chkEnableSqlServer = New System.Windows.Forms.CheckBox()
        Me.lblSSDir = New System.Windows.Forms.Label()
        Me.chkUseGmailServer = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtRemSSDB = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtRemSSServer = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLocSSDB = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLocSSServer = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbEmail = New System.Windows.Forms.GroupBox()
        Me.chkSaveInDBPrefsAlso = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtEmailServer = New System.Windows.Forms.TextBox()
        Me.txtEmailPortNumber = New System.Windows.Forms.TextBox()
        Me.gbDirectories = New System.Windows.Forms.GroupBox()
        Me.btnSSBrowse = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gbExcel = New System.Windows.Forms.GroupBox()
        Me.gbSchedulesOptions = New System.Windows.Forms.GroupBox()
        Me.chkGamesSameTeamWithin60Minutes = New System.Windows.Forms.CheckBox()
        Me.gbDates = New System.Windows.Forms.GroupBox()
        Me.chkAutoEmailsAllOff = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbDateFormat = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbEmail.SuspendLayout()
        Me.gbDirectories.SuspendLayout()
        Me.gbExcel.SuspendLayout()
        Me.gbSchedulesOptions.SuspendLayout()
        Me.gbDates.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTSBrowse
        '
        Me.btnTSBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTSBrowse.Location = New System.Drawing.Point(465, 74)
        Me.btnTSBrowse.Name = "btnTSBrowse"
        Me.btnTSBrowse.Size = New System.Drawing.Size(64, 24)
        Me.btnTSBrowse.TabIndex = 2
        Me.btnTSBrowse.Text = "&Browse"
        '
        'btnRSBrowse
        '
        Me.btnRSBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRSBrowse.Location = New System.Drawing.Point(465, 50)
        Me.btnRSBrowse.Name = "btnRSBrowse"
        Me.btnRSBrowse.Size = New System.Drawing.Size(64, 24)
        Me.btnRSBrowse.TabIndex = 1
        Me.btnRSBrowse.Text = "&Browse"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(57, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 23)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Team Schedule Directory:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSDir
        '
        Me.lblTSDir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTSDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSDir.Location = New System.Drawing.Point(209, 76)
        Me.lblTSDir.Name = "lblTSDir"
        Me.lblTSDir.Size = New System.Drawing.Size(254, 21)
        Me.lblTSDir.TabIndex = 6
        Me.lblTSDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblTSDir, "Where Team Schedules are stored/written")
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(57, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(147, 24)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Ref Schedule Directory:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRSDir
        '
        Me.lblRSDir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRSDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSDir.Location = New System.Drawing.Point(209, 52)
        Me.lblRSDir.Name = "lblRSDir"
        Me.lblRSDir.Size = New System.Drawing.Size(254, 21)
        Me.lblRSDir.TabIndex = 1
        Me.lblRSDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblRSDir, "Where Ref Schedules are stored/written")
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
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(71, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(134, 22)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Email Password:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(195, 22)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Email Sent From Address:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(436, 493)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(323, 493)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&Ok"
        '
        'btnDBDir
        '
        Me.btnDBDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDBDir.Location = New System.Drawing.Point(465, 26)
        Me.btnDBDir.Name = "btnDBDir"
        Me.btnDBDir.Size = New System.Drawing.Size(64, 24)
        Me.btnDBDir.TabIndex = 0
        Me.btnDBDir.Text = "&Browse"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 24)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Ref Scheduler Database Directory:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDBDir
        '
        Me.lblDBDir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDBDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBDir.Location = New System.Drawing.Point(209, 28)
        Me.lblDBDir.Name = "lblDBDir"
        Me.lblDBDir.Size = New System.Drawing.Size(254, 21)
        Me.lblDBDir.TabIndex = 2
        Me.lblDBDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDBDir, "Where Access Databases are stored")
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 22)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Excel File Extension to use:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbExcelXls
        '
        Me.rbExcelXls.AutoSize = True
        Me.rbExcelXls.Checked = True
        Me.rbExcelXls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbExcelXls.Location = New System.Drawing.Point(166, 22)
        Me.rbExcelXls.Name = "rbExcelXls"
        Me.rbExcelXls.Size = New System.Drawing.Size(40, 17)
        Me.rbExcelXls.TabIndex = 0
        Me.rbExcelXls.TabStop = True
        Me.rbExcelXls.Text = ".xls"
        Me.rbExcelXls.UseVisualStyleBackColor = True
        '
        'rbExcelXlsx
        '
        Me.rbExcelXlsx.AutoSize = True
        Me.rbExcelXlsx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbExcelXlsx.Location = New System.Drawing.Point(224, 22)
        Me.rbExcelXlsx.Name = "rbExcelXlsx"
        Me.rbExcelXlsx.Size = New System.Drawing.Size(45, 17)
        Me.rbExcelXlsx.TabIndex = 1
        Me.rbExcelXlsx.Text = ".xlsx"
        Me.rbExcelXlsx.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(549, 493)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 7
        Me.btnHelp.Text = "&Help"
        '
        'btnTestEmail
        '
        Me.btnTestEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestEmail.Location = New System.Drawing.Point(465, 82)
        Me.btnTestEmail.Name = "btnTestEmail"
        Me.btnTestEmail.Size = New System.Drawing.Size(68, 25)
        Me.btnTestEmail.TabIndex = 7
        Me.btnTestEmail.Text = "&Test Email"
        Me.ToolTip1.SetToolTip(Me.btnTestEmail, "Send a test message from the Email Address to itself")
        '
        'chkAlwaysWriteSchedules
        '
        Me.chkAlwaysWriteSchedules.AutoSize = True
        Me.chkAlwaysWriteSchedules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysWriteSchedules.Location = New System.Drawing.Point(15, 55)
        Me.chkAlwaysWriteSchedules.Name = "chkAlwaysWriteSchedules"
        Me.chkAlwaysWriteSchedules.Size = New System.Drawing.Size(322, 17)
        Me.chkAlwaysWriteSchedules.TabIndex = 1
        Me.chkAlwaysWriteSchedules.Text = "Always Export Schedules before Emailing them or Printing them"
        Me.ToolTip1.SetToolTip(Me.chkAlwaysWriteSchedules, "Write Excel, text and html files before Printing or Emailing")
        Me.chkAlwaysWriteSchedules.UseVisualStyleBackColor = True
        '
        'chkTextFilesAsHtml
        '
        Me.chkTextFilesAsHtml.AutoSize = True
        Me.chkTextFilesAsHtml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTextFilesAsHtml.Location = New System.Drawing.Point(15, 101)
        Me.chkTextFilesAsHtml.Name = "chkTextFilesAsHtml"
        Me.chkTextFilesAsHtml.Size = New System.Drawing.Size(213, 17)
        Me.chkTextFilesAsHtml.TabIndex = 3
        Me.chkTextFilesAsHtml.Text = "Export and Email 'Text' files as Html files"
        Me.ToolTip1.SetToolTip(Me.chkTextFilesAsHtml, "Write the files with the .html extension instead of .txt")
        Me.chkTextFilesAsHtml.UseVisualStyleBackColor = True
        '
        'chkFlagGameLocDateTimeConflicts
        '
        Me.chkFlagGameLocDateTimeConflicts.AutoSize = True
        Me.chkFlagGameLocDateTimeConflicts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFlagGameLocDateTimeConflicts.Location = New System.Drawing.Point(15, 170)
        Me.chkFlagGameLocDateTimeConflicts.Name = "chkFlagGameLocDateTimeConflicts"
        Me.chkFlagGameLocDateTimeConflicts.Size = New System.Drawing.Size(261, 17)
        Me.chkFlagGameLocDateTimeConflicts.TabIndex = 6
        Me.chkFlagGameLocDateTimeConflicts.Text = "Flag Game Location DateTime Schedule Conflicts"
        Me.ToolTip1.SetToolTip(Me.chkFlagGameLocDateTimeConflicts, "Notify the Assigner of the Schedule Conflict")
        Me.chkFlagGameLocDateTimeConflicts.UseVisualStyleBackColor = True
        '
        'chkAlwaysExportFullSchedules
        '
        Me.chkAlwaysExportFullSchedules.AutoSize = True
        Me.chkAlwaysExportFullSchedules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysExportFullSchedules.Location = New System.Drawing.Point(15, 78)
        Me.chkAlwaysExportFullSchedules.Name = "chkAlwaysExportFullSchedules"
        Me.chkAlwaysExportFullSchedules.Size = New System.Drawing.Size(316, 17)
        Me.chkAlwaysExportFullSchedules.TabIndex = 2
        Me.chkAlwaysExportFullSchedules.Text = "Always Export Full Schedule (except for GameDate Selection)"
        Me.ToolTip1.SetToolTip(Me.chkAlwaysExportFullSchedules, "Set the All List table to 'Show All' Games before Exporting Schedules")
        Me.chkAlwaysExportFullSchedules.UseVisualStyleBackColor = True
        '
        'chkEmailTextEmbed
        '
        Me.chkEmailTextEmbed.AutoSize = True
        Me.chkEmailTextEmbed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailTextEmbed.Location = New System.Drawing.Point(15, 124)
        Me.chkEmailTextEmbed.Name = "chkEmailTextEmbed"
        Me.chkEmailTextEmbed.Size = New System.Drawing.Size(186, 17)
        Me.chkEmailTextEmbed.TabIndex = 4
        Me.chkEmailTextEmbed.Text = "Email 'Text' Schedules Embedded"
        Me.ToolTip1.SetToolTip(Me.chkEmailTextEmbed, "Email 'Text' files as Embedded in email instead of as an attached file")
        Me.chkEmailTextEmbed.UseVisualStyleBackColor = True
        '
        'chkCalFilesAsHtml
        '
        Me.chkCalFilesAsHtml.AutoSize = True
        Me.chkCalFilesAsHtml.Checked = True
        Me.chkCalFilesAsHtml.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCalFilesAsHtml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCalFilesAsHtml.Location = New System.Drawing.Point(162, 26)
        Me.chkCalFilesAsHtml.Name = "chkCalFilesAsHtml"
        Me.chkCalFilesAsHtml.Size = New System.Drawing.Size(234, 17)
        Me.chkCalFilesAsHtml.TabIndex = 53
        Me.chkCalFilesAsHtml.Text = "Export and Email 'Calendar' files as Html files"
        Me.ToolTip1.SetToolTip(Me.chkCalFilesAsHtml, "Write the files with the .html extension instead of .jpg")
        Me.chkCalFilesAsHtml.UseVisualStyleBackColor = True
        Me.chkCalFilesAsHtml.Visible = False
        '
        'chkEmailCalEmbed
        '
        Me.chkEmailCalEmbed.AutoSize = True
        Me.chkEmailCalEmbed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailCalEmbed.Location = New System.Drawing.Point(15, 147)
        Me.chkEmailCalEmbed.Name = "chkEmailCalEmbed"
        Me.chkEmailCalEmbed.Size = New System.Drawing.Size(207, 17)
        Me.chkEmailCalEmbed.TabIndex = 5
        Me.chkEmailCalEmbed.Text = "Email 'Calendar' Schedules Embedded"
        Me.ToolTip1.SetToolTip(Me.chkEmailCalEmbed, "Email 'Calender' files as Embedded in email instead of as an attached file")
        Me.chkEmailCalEmbed.UseVisualStyleBackColor = True
        '
        'btnSetDefaults
        '
        Me.btnSetDefaults.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetDefaults.Location = New System.Drawing.Point(15, 26)
        Me.btnSetDefaults.Name = "btnSetDefaults"
        Me.btnSetDefaults.Size = New System.Drawing.Size(130, 24)
        Me.btnSetDefaults.TabIndex = 0
        Me.btnSetDefaults.Text = "Set to Default Values"
        Me.ToolTip1.SetToolTip(Me.btnSetDefaults, "Set Checkboxes to Default Values")
        '
        'chkEnableSqlServer
        '
        Me.chkEnableSqlServer.AutoSize = True
        Me.chkEnableSqlServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableSqlServer.Location = New System.Drawing.Point(209, 21)
        Me.chkEnableSqlServer.Name = "chkEnableSqlServer"
        Me.chkEnableSqlServer.Size = New System.Drawing.Size(165, 17)
        Me.chkEnableSqlServer.TabIndex = 78
        Me.chkEnableSqlServer.Text = "Enable Sql Server Databases"
        Me.ToolTip1.SetToolTip(Me.chkEnableSqlServer, "This enables the Sql Server Database menu items - use if Sql Server is installed or accessible")
        Me.chkEnableSqlServer.UseVisualStyleBackColor = True
        '
        'lblSSDir
        '
        Me.lblSSDir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSSDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSDir.Location = New System.Drawing.Point(209, 100)
        Me.lblSSDir.Name = "lblSSDir"
        Me.lblSSDir.Size = New System.Drawing.Size(254, 21)
        Me.lblSSDir.TabIndex = 57
        Me.lblSSDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSSDir, "Where GameSite Schedules are stored/written")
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkEnableSqlServer)
        Me.GroupBox1.Controls.Add(Me.txtRemSSDB)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtRemSSServer)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtLocSSDB)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtLocSSServer)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 155)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(539, 144)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ref Scheduler Sql Server Databases"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Sql Server Database Defaults")
        '
        'txtRemSSDB
        '
        Me.txtRemSSDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemSSDB.Location = New System.Drawing.Point(207, 111)
        Me.txtRemSSDB.Name = "txtRemSSDB"
        Me.txtRemSSDB.Size = New System.Drawing.Size(254, 20)
        Me.txtRemSSDB.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(196, 22)
        Me.Label8.TabIndex = 76
        Me.Label8.Text = "Default Remote Sql Server Database:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRemSSServer
        '
        Me.txtRemSSServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemSSServer.Location = New System.Drawing.Point(207, 88)
        Me.txtRemSSServer.Name = "txtRemSSServer"
        Me.txtRemSSServer.Size = New System.Drawing.Size(254, 20)
        Me.txtRemSSServer.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(196, 22)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "Default Remote Sql Server Server:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLocSSDB
        '
        Me.txtLocSSDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocSSDB.Location = New System.Drawing.Point(207, 65)
        Me.txtLocSSDB.Name = "txtLocSSDB"
        Me.txtLocSSDB.Size = New System.Drawing.Size(254, 20)
        Me.txtLocSSDB.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(196, 22)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "Default Local Sql Server Database:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLocSSServer
        '
        Me.txtLocSSServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocSSServer.Location = New System.Drawing.Point(207, 42)
        Me.txtLocSSServer.Name = "txtLocSSServer"
        Me.txtLocSSServer.Size = New System.Drawing.Size(254, 20)
        Me.txtLocSSServer.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 22)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Default Local Sql Server Server:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbEmail
        '
        Me.gbEmail.Controls.Add(Me.chkSaveInDBPrefsAlso)
        Me.gbEmail.Controls.Add(Me.Label13)
        Me.gbEmail.Controls.Add(Me.Label14)
        Me.gbEmail.Controls.Add(Me.txtEmailServer)
        Me.gbEmail.Controls.Add(Me.txtEmailPortNumber)
        Me.gbEmail.Controls.Add(Me.chkUseGmailServer)
        Me.gbEmail.Controls.Add(Me.Label9)
        Me.gbEmail.Controls.Add(Me.Label7)
        Me.gbEmail.Controls.Add(Me.txtAssignersEmail)
        Me.gbEmail.Controls.Add(Me.txtGmailPassword)
        Me.gbEmail.Controls.Add(Me.btnTestEmail)
        Me.gbEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEmail.Location = New System.Drawing.Point(13, 303)
        Me.gbEmail.Name = "gbEmail"
        Me.gbEmail.Size = New System.Drawing.Size(539, 176)
        Me.gbEmail.TabIndex = 2
        Me.gbEmail.TabStop = False
        Me.gbEmail.Text = "Windows Version Emails Sent From..."
        Me.ToolTip1.SetToolTip(Me.gbEmail, "'Emails From' settings used by the Windows Version.")
        '
        'chkSaveInDBPrefsAlso
        '
        Me.chkSaveInDBPrefsAlso.AutoSize = True
        Me.chkSaveInDBPrefsAlso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveInDBPrefsAlso.Location = New System.Drawing.Point(209, 149)
        Me.chkSaveInDBPrefsAlso.Name = "chkSaveInDBPrefsAlso"
        Me.chkSaveInDBPrefsAlso.Size = New System.Drawing.Size(238, 17)
        Me.chkSaveInDBPrefsAlso.TabIndex = 83
        Me.chkSaveInDBPrefsAlso.Text = "Save in 'Database Chapter Preferences' Also"
        Me.ToolTip1.SetToolTip(Me.chkSaveInDBPrefsAlso, "Also change in Database Preferences for this Chapter (for upload)")
        Me.chkSaveInDBPrefsAlso.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(192, 22)
        Me.Label13.TabIndex = 82
        Me.Label13.Text = "Host Email Server Port Number:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(10, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(195, 22)
        Me.Label14.TabIndex = 80
        Me.Label14.Text = "Host Email Server Name/IP Address:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'gbDirectories
        '
        Me.gbDirectories.Controls.Add(Me.Label1)
        Me.gbDirectories.Controls.Add(Me.lblRSDir)
        Me.gbDirectories.Controls.Add(Me.Label10)
        Me.gbDirectories.Controls.Add(Me.lblTSDir)
        Me.gbDirectories.Controls.Add(Me.Label12)
        Me.gbDirectories.Controls.Add(Me.btnSSBrowse)
        Me.gbDirectories.Controls.Add(Me.btnRSBrowse)
        Me.gbDirectories.Controls.Add(Me.Label3)
        Me.gbDirectories.Controls.Add(Me.btnTSBrowse)
        Me.gbDirectories.Controls.Add(Me.lblSSDir)
        Me.gbDirectories.Controls.Add(Me.lblDBDir)
        Me.gbDirectories.Controls.Add(Me.btnDBDir)
        Me.gbDirectories.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDirectories.Location = New System.Drawing.Point(13, 12)
        Me.gbDirectories.Name = "gbDirectories"
        Me.gbDirectories.Size = New System.Drawing.Size(539, 137)
        Me.gbDirectories.TabIndex = 0
        Me.gbDirectories.TabStop = False
        Me.gbDirectories.Text = "Directories"
        Me.ToolTip1.SetToolTip(Me.gbDirectories, "Where Access Databases and Schedule Files (Html, Excel, Text) are Stored")
        '
        'btnSSBrowse
        '
        Me.btnSSBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSSBrowse.Location = New System.Drawing.Point(465, 98)
        Me.btnSSBrowse.Name = "btnSSBrowse"
        Me.btnSSBrowse.Size = New System.Drawing.Size(64, 24)
        Me.btnSSBrowse.TabIndex = 3
        Me.btnSSBrowse.Text = "&Browse"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(191, 23)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "GameSite Schedule Directory:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbExcel
        '
        Me.gbExcel.Controls.Add(Me.Label2)
        Me.gbExcel.Controls.Add(Me.rbExcelXls)
        Me.gbExcel.Controls.Add(Me.rbExcelXlsx)
        Me.gbExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbExcel.Location = New System.Drawing.Point(563, 12)
        Me.gbExcel.Name = "gbExcel"
        Me.gbExcel.Size = New System.Drawing.Size(371, 61)
        Me.gbExcel.TabIndex = 3
        Me.gbExcel.TabStop = False
        Me.gbExcel.Text = "Excel"
        Me.ToolTip1.SetToolTip(Me.gbExcel, "Excel File Extensions")
        '
        'gbSchedulesOptions
        '
        Me.gbSchedulesOptions.Controls.Add(Me.chkGamesSameTeamWithin60Minutes)
        Me.gbSchedulesOptions.Controls.Add(Me.chkTextFilesAsHtml)
        Me.gbSchedulesOptions.Controls.Add(Me.chkAlwaysWriteSchedules)
        Me.gbSchedulesOptions.Controls.Add(Me.btnSetDefaults)
        Me.gbSchedulesOptions.Controls.Add(Me.chkFlagGameLocDateTimeConflicts)
        Me.gbSchedulesOptions.Controls.Add(Me.chkEmailCalEmbed)
        Me.gbSchedulesOptions.Controls.Add(Me.chkAlwaysExportFullSchedules)
        Me.gbSchedulesOptions.Controls.Add(Me.chkCalFilesAsHtml)
        Me.gbSchedulesOptions.Controls.Add(Me.chkEmailTextEmbed)
        Me.gbSchedulesOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSchedulesOptions.Location = New System.Drawing.Point(563, 79)
        Me.gbSchedulesOptions.Name = "gbSchedulesOptions"
        Me.gbSchedulesOptions.Size = New System.Drawing.Size(371, 220)
        Me.gbSchedulesOptions.TabIndex = 4
        Me.gbSchedulesOptions.TabStop = False
        Me.gbSchedulesOptions.Text = "Schedules"
        Me.ToolTip1.SetToolTip(Me.gbSchedulesOptions, "Schedule Options")
        '
        'chkGamesSameTeamWithin60Minutes
        '
        Me.chkGamesSameTeamWithin60Minutes.AutoSize = True
        Me.chkGamesSameTeamWithin60Minutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGamesSameTeamWithin60Minutes.Location = New System.Drawing.Point(15, 190)
        Me.chkGamesSameTeamWithin60Minutes.Name = "chkGamesSameTeamWithin60Minutes"
        Me.chkGamesSameTeamWithin60Minutes.Size = New System.Drawing.Size(259, 17)
        Me.chkGamesSameTeamWithin60Minutes.TabIndex = 60
        Me.chkGamesSameTeamWithin60Minutes.Text = "Flag Games with Teams playing within 60 minutes"
        Me.ToolTip1.SetToolTip(Me.chkGamesSameTeamWithin60Minutes, "Notify the Assigner of Teams playing 2 Games within 60 minutes")
        Me.chkGamesSameTeamWithin60Minutes.UseVisualStyleBackColor = True
        '
        'gbDates
        '
        Me.gbDates.Controls.Add(Me.chkAutoEmailsAllOff)
        Me.gbDates.Controls.Add(Me.Label4)
        Me.gbDates.Controls.Add(Me.cmbDateFormat)
        Me.gbDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDates.Location = New System.Drawing.Point(563, 305)
        Me.gbDates.Name = "gbDates"
        Me.gbDates.Size = New System.Drawing.Size(371, 174)
        Me.gbDates.TabIndex = 60
        Me.gbDates.TabStop = False
        Me.gbDates.Text = "Options"
        Me.ToolTip1.SetToolTip(Me.gbDates, "Date Formats (see also Control Panel Region)")
        '
        'chkAutoEmailsAllOff
        '
        Me.chkAutoEmailsAllOff.AutoSize = True
        Me.chkAutoEmailsAllOff.Checked = True
        Me.chkAutoEmailsAllOff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoEmailsAllOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoEmailsAllOff.Location = New System.Drawing.Point(16, 68)
        Me.chkAutoEmailsAllOff.Name = "chkAutoEmailsAllOff"
        Me.chkAutoEmailsAllOff.Size = New System.Drawing.Size(236, 17)
        Me.chkAutoEmailsAllOff.TabIndex = 84
        Me.chkAutoEmailsAllOff.Text = "Turn Off All Automatic Emails for All Chapters"
        Me.ToolTip1.SetToolTip(Me.chkAutoEmailsAllOff, "Turns off all automatic (reminder) emails")
        Me.chkAutoEmailsAllOff.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 22)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Date Format to Use:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDateFormat
        '
        Me.cmbDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDateFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDateFormat.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbDateFormat.Location = New System.Drawing.Point(125, 42)
        Me.cmbDateFormat.Name = "cmbDateFormat"
        Me.cmbDateFormat.Size = New System.Drawing.Size(118, 21)
        Me.cmbDateFormat.Sorted = True
        Me.cmbDateFormat.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbDateFormat, "Date Display Format")
        '
        'formPreferencesProg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(946, 526)
        Me.Controls.Add(Me.gbDates)
        Me.Controls.Add(Me.gbSchedulesOptions)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbExcel)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.gbDirectories)
        Me.Controls.Add(Me.gbEmail)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formPreferencesProg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ref Scheduler Program Preferences"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbEmail.ResumeLayout(False)
        Me.gbEmail.PerformLayout()
        Me.gbDirectories.ResumeLayout(False)
        Me.gbExcel.ResumeLayout(False)
        Me.gbExcel.PerformLayout()
        Me.gbSchedulesOptions.ResumeLayout(False)
        Me.gbSchedulesOptions.PerformLayout()
        Me.gbDates.ResumeLayout(False)
        Me.gbDates.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnTSBrowse As System.Windows.Forms.Button
    Friend WithEvents btnRSBrowse As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblTSDir As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblRSDir As System.Windows.Forms.Label
    Friend WithEvents txtGmailPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAssignersEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnDBDir As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDBDir As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbExcelXls As System.Windows.Forms.RadioButton
    Friend WithEvents rbExcelXlsx As System.Windows.Forms.RadioButton
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents btnTestEmail As System.Windows.Forms.Button
    Friend WithEvents chkAlwaysWriteSchedules As System.Windows.Forms.CheckBox
    Friend WithEvents chkTextFilesAsHtml As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlagGameLocDateTimeConflicts As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkAlwaysExportFullSchedules As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmailTextEmbed As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalFilesAsHtml As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmailCalEmbed As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetDefaults As System.Windows.Forms.Button
    Friend WithEvents btnSSBrowse As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSSDir As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableSqlServer As System.Windows.Forms.CheckBox
    Friend WithEvents txtRemSSDB As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRemSSServer As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLocSSDB As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLocSSServer As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbEmail As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEmailServer As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailPortNumber As System.Windows.Forms.TextBox
    Friend WithEvents chkUseGmailServer As System.Windows.Forms.CheckBox
    Friend WithEvents gbDirectories As System.Windows.Forms.GroupBox
    Friend WithEvents gbExcel As System.Windows.Forms.GroupBox
    Friend WithEvents gbSchedulesOptions As System.Windows.Forms.GroupBox
    Friend WithEvents gbDates As System.Windows.Forms.GroupBox
    Friend WithEvents chkGamesSameTeamWithin60Minutes As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveInDBPrefsAlso As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoEmailsAllOff As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
