Partial Class formGameAddEdit
	Inherits System.Windows.Forms.Form
    Implements BaseItemAddEditForm

    Friend WithEvents btnEMAll As System.Windows.Forms.Button
	Friend WithEvents btnEMR2 As System.Windows.Forms.Button
    Friend WithEvents btnEMR3 As System.Windows.Forms.Button
    Friend WithEvents btnEMR6 As System.Windows.Forms.Button
    Friend WithEvents btnEMR5 As System.Windows.Forms.Button
    Friend WithEvents btnEMR4 As System.Windows.Forms.Button
    Friend WithEvents chkAvailRefs As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents chkPAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkCAll As System.Windows.Forms.CheckBox
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents chkNAll As System.Windows.Forms.CheckBox
	Friend WithEvents chkPRef1 As System.Windows.Forms.CheckBox
	Friend WithEvents chkCRef1 As System.Windows.Forms.CheckBox
	Friend WithEvents chkNRef1 As System.Windows.Forms.CheckBox
	Friend WithEvents chkPRef6 As System.Windows.Forms.CheckBox
	Friend WithEvents chkCRef6 As System.Windows.Forms.CheckBox
	Friend WithEvents chkNRef6 As System.Windows.Forms.CheckBox
	Friend WithEvents chkPRef5 As System.Windows.Forms.CheckBox
	Friend WithEvents chkCRef5 As System.Windows.Forms.CheckBox
	Friend WithEvents chkNRef5 As System.Windows.Forms.CheckBox
	Friend WithEvents chkPRef4 As System.Windows.Forms.CheckBox
	Friend WithEvents chkCRef4 As System.Windows.Forms.CheckBox
	Friend WithEvents chkNRef4 As System.Windows.Forms.CheckBox
	Friend WithEvents chkPRef3 As System.Windows.Forms.CheckBox
	Friend WithEvents chkCRef3 As System.Windows.Forms.CheckBox
	Friend WithEvents chkNRef3 As System.Windows.Forms.CheckBox
	Friend WithEvents chkPRef2 As System.Windows.Forms.CheckBox
	Friend WithEvents chkCRef2 As System.Windows.Forms.CheckBox
	Friend WithEvents chkNRef2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutomaticallyNotifyRefs As System.Windows.Forms.CheckBox
    Friend WithEvents chkRRef6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRRef5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRRef4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRRef3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRRef2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRRef1 As System.Windows.Forms.CheckBox
	Friend WithEvents chkRAll As System.Windows.Forms.CheckBox
	Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents gbLimitTeams As System.Windows.Forms.GroupBox
    Friend WithEvents lblOrgLimit As System.Windows.Forms.Label
    Friend WithEvents cmbOrg As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTeamType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SB As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbItems As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHomeTeam As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVisitingTeam As System.Windows.Forms.ComboBox
    Friend WithEvents GrpRefs As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNumberRefs As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GrpGameStats As System.Windows.Forms.GroupBox
    Friend WithEvents dtpGameDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbGameSite As System.Windows.Forms.ComboBox


    Friend WithEvents cmbWinner As ComboBox
    Friend WithEvents cmbStatus As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtScore As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txtComments As TextBox
    Friend WithEvents cmbRef2 As ComboBox
    Friend WithEvents cmbRef3 As ComboBox
    Friend WithEvents lblRef3 As Label
    Friend WithEvents lblRef2 As Label
    Friend WithEvents lblRef1 As Label
    Friend WithEvents lblRef4 As Label
    Friend WithEvents cmbRef4 As ComboBox
    Friend WithEvents lblRef5 As Label
    Friend WithEvents cmbRef5 As ComboBox
    Friend WithEvents lblRef6 As Label
    Friend WithEvents cmbRef6 As ComboBox
    Friend WithEvents cmbRef1 As ComboBox
    Friend WithEvents grpBtn As GroupBox
    Friend WithEvents cmdNext As Button
    Friend WithEvents cmdPrevious As Button
    Friend WithEvents cmdDelete As Button
    Friend WithEvents cmdSave As Button
    Friend WithEvents HP As HelpProvider
    Friend WithEvents cmdClose As Button


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formGameAddEdit))
        Me.cmbItems = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SB = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbHomeTeam = New System.Windows.Forms.ComboBox()
        Me.cmbVisitingTeam = New System.Windows.Forms.ComboBox()
        Me.cmbRef1 = New System.Windows.Forms.ComboBox()
        Me.cmbRef2 = New System.Windows.Forms.ComboBox()
        Me.cmbNumberRefs = New System.Windows.Forms.ComboBox()
        Me.cmbGameSite = New System.Windows.Forms.ComboBox()
        Me.cmbWinner = New System.Windows.Forms.ComboBox()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.cmbRef3 = New System.Windows.Forms.ComboBox()
        Me.cmbRef4 = New System.Windows.Forms.ComboBox()
        Me.cmbRef5 = New System.Windows.Forms.ComboBox()
        Me.cmbRef6 = New System.Windows.Forms.ComboBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.txtScore = New System.Windows.Forms.TextBox()
        Me.dtpGameDate = New System.Windows.Forms.DateTimePicker()
        Me.cmbTeamType = New System.Windows.Forms.ComboBox()
        Me.dtpGameTime = New System.Windows.Forms.DateTimePicker()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnEMAll = New System.Windows.Forms.Button()
        Me.btnEMR1 = New System.Windows.Forms.Button()
        Me.btnEMR2 = New System.Windows.Forms.Button()
        Me.btnEMR3 = New System.Windows.Forms.Button()
        Me.btnEMR4 = New System.Windows.Forms.Button()
        Me.btnEMR5 = New System.Windows.Forms.Button()
        Me.btnEMR6 = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.chkAutomaticallyNotifyRefs = New System.Windows.Forms.CheckBox()
        Me.cmbOrg = New System.Windows.Forms.ComboBox()
        Me.cmbRefClass = New System.Windows.Forms.ComboBox()
        Me.txtPay6 = New System.Windows.Forms.TextBox()
        Me.txtPay5 = New System.Windows.Forms.TextBox()
        Me.txtPay4 = New System.Windows.Forms.TextBox()
        Me.txtPay3 = New System.Windows.Forms.TextBox()
        Me.txtPay2 = New System.Windows.Forms.TextBox()
        Me.txtPay1 = New System.Windows.Forms.TextBox()
        Me.ddlGameType = New System.Windows.Forms.ComboBox()
        Me.GrpRefs = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkRRef6 = New System.Windows.Forms.CheckBox()
        Me.chkRRef5 = New System.Windows.Forms.CheckBox()
        Me.chkRRef4 = New System.Windows.Forms.CheckBox()
        Me.chkRRef3 = New System.Windows.Forms.CheckBox()
        Me.chkRRef2 = New System.Windows.Forms.CheckBox()
        Me.chkRRef1 = New System.Windows.Forms.CheckBox()
        Me.chkRAll = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkPRef6 = New System.Windows.Forms.CheckBox()
        Me.chkCRef6 = New System.Windows.Forms.CheckBox()
        Me.chkNRef6 = New System.Windows.Forms.CheckBox()
        Me.chkPRef5 = New System.Windows.Forms.CheckBox()
        Me.chkCRef5 = New System.Windows.Forms.CheckBox()
        Me.chkNRef5 = New System.Windows.Forms.CheckBox()
        Me.chkPRef4 = New System.Windows.Forms.CheckBox()
        Me.chkCRef4 = New System.Windows.Forms.CheckBox()
        Me.chkNRef4 = New System.Windows.Forms.CheckBox()
        Me.chkPRef3 = New System.Windows.Forms.CheckBox()
        Me.chkCRef3 = New System.Windows.Forms.CheckBox()
        Me.chkNRef3 = New System.Windows.Forms.CheckBox()
        Me.chkPRef2 = New System.Windows.Forms.CheckBox()
        Me.chkCRef2 = New System.Windows.Forms.CheckBox()
        Me.chkNRef2 = New System.Windows.Forms.CheckBox()
        Me.chkPRef1 = New System.Windows.Forms.CheckBox()
        Me.chkCRef1 = New System.Windows.Forms.CheckBox()
        Me.chkNRef1 = New System.Windows.Forms.CheckBox()
        Me.chkPAll = New System.Windows.Forms.CheckBox()
        Me.chkCAll = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkNAll = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkAvailRefs = New System.Windows.Forms.CheckBox()
        Me.lblRef6 = New System.Windows.Forms.Label()
        Me.lblRef5 = New System.Windows.Forms.Label()
        Me.lblRef4 = New System.Windows.Forms.Label()
        Me.lblRef3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblRef2 = New System.Windows.Forms.Label()
        Me.lblRef1 = New System.Windows.Forms.Label()
        Me.GrpGameStats = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gbLimitTeams = New System.Windows.Forms.GroupBox()
        Me.lblOrgLimit = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpRefs.SuspendLayout()
        Me.GrpGameStats.SuspendLayout()
        Me.grpBtn.SuspendLayout()
        Me.gbLimitTeams.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbItems
        '
        Me.cmbItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItems.Location = New System.Drawing.Point(147, 0)
        Me.cmbItems.Name = "cmbItems"
        Me.cmbItems.Size = New System.Drawing.Size(502, 21)
        Me.cmbItems.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbItems, "Select the Game to Edit, or (new) to Add.")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(114, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 22)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Home Team:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(112, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Visiting Team:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SB
        '
        Me.SB.Location = New System.Drawing.Point(0, 483)
        Me.SB.Name = "SB"
        Me.SB.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.SB.ShowPanels = True
        Me.SB.Size = New System.Drawing.Size(859, 23)
        Me.SB.TabIndex = 40
        Me.SB.Text = "Ref Scheduler"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 842
        '
        'cmbHomeTeam
        '
        Me.cmbHomeTeam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHomeTeam.Location = New System.Drawing.Point(194, 108)
        Me.cmbHomeTeam.Name = "cmbHomeTeam"
        Me.cmbHomeTeam.Size = New System.Drawing.Size(233, 21)
        Me.cmbHomeTeam.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbHomeTeam, "Select the Home Team.")
        '
        'cmbVisitingTeam
        '
        Me.cmbVisitingTeam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVisitingTeam.Location = New System.Drawing.Point(194, 134)
        Me.cmbVisitingTeam.Name = "cmbVisitingTeam"
        Me.cmbVisitingTeam.Size = New System.Drawing.Size(233, 21)
        Me.cmbVisitingTeam.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbVisitingTeam, "Select the Visiting Team.")
        '
        'cmbRef1
        '
        Me.cmbRef1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRef1.Location = New System.Drawing.Point(72, 123)
        Me.cmbRef1.Name = "cmbRef1"
        Me.cmbRef1.Size = New System.Drawing.Size(203, 21)
        Me.cmbRef1.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cmbRef1, "Select the First Ref")
        '
        'cmbRef2
        '
        Me.cmbRef2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRef2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRef2.Location = New System.Drawing.Point(72, 147)
        Me.cmbRef2.Name = "cmbRef2"
        Me.cmbRef2.Size = New System.Drawing.Size(203, 21)
        Me.cmbRef2.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.cmbRef2, "Select the Second Ref")
        '
        'cmbNumberRefs
        '
        Me.cmbNumberRefs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNumberRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNumberRefs.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbNumberRefs.Location = New System.Drawing.Point(72, 99)
        Me.cmbNumberRefs.Name = "cmbNumberRefs"
        Me.cmbNumberRefs.Size = New System.Drawing.Size(203, 21)
        Me.cmbNumberRefs.Sorted = True
        Me.cmbNumberRefs.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmbNumberRefs, "Number of Refs needed for the Game")
        '
        'cmbGameSite
        '
        Me.cmbGameSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGameSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGameSite.Items.AddRange(New Object() {"Home Team"})
        Me.cmbGameSite.Location = New System.Drawing.Point(552, 103)
        Me.cmbGameSite.Name = "cmbGameSite"
        Me.cmbGameSite.Size = New System.Drawing.Size(233, 21)
        Me.cmbGameSite.Sorted = True
        Me.cmbGameSite.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmbGameSite, "Select the GameSite, unspecified GamesSite will be at the Home Teams School/Club" &
        " location")
        '
        'cmbWinner
        '
        Me.cmbWinner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWinner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWinner.Items.AddRange(New Object() {"Notplayed", "Home", "Visitor", "Tie"})
        Me.cmbWinner.Location = New System.Drawing.Point(96, 49)
        Me.cmbWinner.Name = "cmbWinner"
        Me.cmbWinner.Size = New System.Drawing.Size(161, 21)
        Me.cmbWinner.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmbWinner, "Select the Game Winner")
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStatus.Items.AddRange(New Object() {"NotPlayed", "On", "Canceled", "Postponed", "Tenative"})
        Me.cmbStatus.Location = New System.Drawing.Point(96, 23)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(161, 21)
        Me.cmbStatus.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbStatus, "Select the Game Status")
        '
        'cmbRef3
        '
        Me.cmbRef3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRef3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRef3.Location = New System.Drawing.Point(72, 171)
        Me.cmbRef3.Name = "cmbRef3"
        Me.cmbRef3.Size = New System.Drawing.Size(203, 21)
        Me.cmbRef3.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.cmbRef3, "Select the Third Ref")
        '
        'cmbRef4
        '
        Me.cmbRef4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRef4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRef4.Location = New System.Drawing.Point(72, 195)
        Me.cmbRef4.Name = "cmbRef4"
        Me.cmbRef4.Size = New System.Drawing.Size(203, 21)
        Me.cmbRef4.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.cmbRef4, "Select the Fourth Ref")
        '
        'cmbRef5
        '
        Me.cmbRef5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRef5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRef5.Location = New System.Drawing.Point(72, 219)
        Me.cmbRef5.Name = "cmbRef5"
        Me.cmbRef5.Size = New System.Drawing.Size(203, 21)
        Me.cmbRef5.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.cmbRef5, "Select the Fifth Ref")
        '
        'cmbRef6
        '
        Me.cmbRef6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRef6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRef6.Location = New System.Drawing.Point(72, 243)
        Me.cmbRef6.Name = "cmbRef6"
        Me.cmbRef6.Size = New System.Drawing.Size(203, 21)
        Me.cmbRef6.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.cmbRef6, "Select the Sixth Ref")
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(272, 14)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 22)
        Me.cmdNext.TabIndex = 24
        Me.cmdNext.Text = "Next"
        Me.ToolTip1.SetToolTip(Me.cmdNext, "Next Game from List")
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(187, 14)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(75, 22)
        Me.cmdPrevious.TabIndex = 23
        Me.cmdPrevious.Text = "Previous"
        Me.ToolTip1.SetToolTip(Me.cmdPrevious, "Previous Game in List")
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(102, 14)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 22)
        Me.cmdDelete.TabIndex = 22
        Me.cmdDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete this Game")
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(17, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 22)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this Games info")
        '
        'txtComments
        '
        Me.txtComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComments.Location = New System.Drawing.Point(11, 117)
        Me.txtComments.MaxLength = 255
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(246, 95)
        Me.txtComments.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtComments, "Any Comments on the Game")
        '
        'txtScore
        '
        Me.txtScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScore.Location = New System.Drawing.Point(96, 73)
        Me.txtScore.Name = "txtScore"
        Me.txtScore.Size = New System.Drawing.Size(161, 20)
        Me.txtScore.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtScore, "Final Score")
        '
        'dtpGameDate
        '
        Me.dtpGameDate.CustomFormat = "MM/dd/yy - dddd "
        Me.dtpGameDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameDate.Location = New System.Drawing.Point(552, 53)
        Me.dtpGameDate.Name = "dtpGameDate"
        Me.dtpGameDate.Size = New System.Drawing.Size(233, 20)
        Me.dtpGameDate.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.dtpGameDate, "Set the Game Date")
        '
        'cmbTeamType
        '
        Me.cmbTeamType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTeamType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeamType.Location = New System.Drawing.Point(120, 41)
        Me.cmbTeamType.Name = "cmbTeamType"
        Me.cmbTeamType.Size = New System.Drawing.Size(233, 21)
        Me.cmbTeamType.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.cmbTeamType, "Limit the Selection of Teams to This Selected Type of Teams")
        '
        'dtpGameTime
        '
        Me.dtpGameTime.CustomFormat = "hh:mm tt "
        Me.dtpGameTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGameTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGameTime.Location = New System.Drawing.Point(552, 78)
        Me.dtpGameTime.Name = "dtpGameTime"
        Me.dtpGameTime.ShowUpDown = True
        Me.dtpGameTime.Size = New System.Drawing.Size(233, 20)
        Me.dtpGameTime.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.dtpGameTime, "Set the Game Time")
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(357, 14)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 22)
        Me.cmdClose.TabIndex = 26
        Me.cmdClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the Form")
        '
        'btnEMAll
        '
        Me.btnEMAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMAll.Image = My.Resources.Resources.EnvelopeHS
        Me.btnEMAll.Location = New System.Drawing.Point(280, 97)
        Me.btnEMAll.Name = "btnEMAll"
        Me.btnEMAll.Size = New System.Drawing.Size(26, 23)
        Me.btnEMAll.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.btnEMAll, "Email All Refs on this Game")
        Me.btnEMAll.UseVisualStyleBackColor = True
        '
        'btnEMR1
        '
        Me.btnEMR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMR1.Image = My.Resources.Resources.EnvelopeHS
        Me.btnEMR1.Location = New System.Drawing.Point(280, 121)
        Me.btnEMR1.Name = "btnEMR1"
        Me.btnEMR1.Size = New System.Drawing.Size(26, 23)
        Me.btnEMR1.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.btnEMR1, "Email Ref 1")
        Me.btnEMR1.UseVisualStyleBackColor = True
        '
        'btnEMR2
        '
        Me.btnEMR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMR2.Image = My.Resources.Resources.EnvelopeHS
        Me.btnEMR2.Location = New System.Drawing.Point(280, 145)
        Me.btnEMR2.Name = "btnEMR2"
        Me.btnEMR2.Size = New System.Drawing.Size(26, 23)
        Me.btnEMR2.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.btnEMR2, "Email Ref 2")
        Me.btnEMR2.UseVisualStyleBackColor = True
        '
        'btnEMR3
        '
        Me.btnEMR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMR3.Image = My.Resources.Resources.EnvelopeHS
        Me.btnEMR3.Location = New System.Drawing.Point(280, 169)
        Me.btnEMR3.Name = "btnEMR3"
        Me.btnEMR3.Size = New System.Drawing.Size(26, 23)
        Me.btnEMR3.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.btnEMR3, "Email Ref 3")
        Me.btnEMR3.UseVisualStyleBackColor = True
        '
        'btnEMR4
        '
        Me.btnEMR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMR4.Image = My.Resources.Resources.EnvelopeHS
        Me.btnEMR4.Location = New System.Drawing.Point(280, 193)
        Me.btnEMR4.Name = "btnEMR4"
        Me.btnEMR4.Size = New System.Drawing.Size(26, 23)
        Me.btnEMR4.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.btnEMR4, "Email Ref 4")
        Me.btnEMR4.UseVisualStyleBackColor = True
        '
        'btnEMR5
        '
        Me.btnEMR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMR5.Image = My.Resources.Resources.EnvelopeHS
        Me.btnEMR5.Location = New System.Drawing.Point(280, 217)
        Me.btnEMR5.Name = "btnEMR5"
        Me.btnEMR5.Size = New System.Drawing.Size(26, 23)
        Me.btnEMR5.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.btnEMR5, "Email Ref 5")
        Me.btnEMR5.UseVisualStyleBackColor = True
        '
        'btnEMR6
        '
        Me.btnEMR6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMR6.Image = My.Resources.Resources.EnvelopeHS
        Me.btnEMR6.Location = New System.Drawing.Point(280, 241)
        Me.btnEMR6.Name = "btnEMR6"
        Me.btnEMR6.Size = New System.Drawing.Size(26, 23)
        Me.btnEMR6.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.btnEMR6, "Email Ref 6")
        Me.btnEMR6.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(442, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 27
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Show Ref Scheduler Help")
        '
        'chkAutomaticallyNotifyRefs
        '
        Me.chkAutomaticallyNotifyRefs.AutoSize = True
        Me.chkAutomaticallyNotifyRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomaticallyNotifyRefs.Location = New System.Drawing.Point(72, 19)
        Me.chkAutomaticallyNotifyRefs.Name = "chkAutomaticallyNotifyRefs"
        Me.chkAutomaticallyNotifyRefs.Size = New System.Drawing.Size(399, 17)
        Me.chkAutomaticallyNotifyRefs.TabIndex = 92
        Me.chkAutomaticallyNotifyRefs.Text = "Automatically Notify Refs on New Game Assignment or Essential Game Change"
        Me.ToolTip1.SetToolTip(Me.chkAutomaticallyNotifyRefs, "Default value of this checkbox is taken from the Database Preferences")
        Me.chkAutomaticallyNotifyRefs.UseVisualStyleBackColor = True
        '
        'cmbOrg
        '
        Me.cmbOrg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOrg.Location = New System.Drawing.Point(120, 17)
        Me.cmbOrg.Name = "cmbOrg"
        Me.cmbOrg.Size = New System.Drawing.Size(233, 21)
        Me.cmbOrg.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.cmbOrg, "Limit the Selection of Teams to This Selected Organization")
        '
        'cmbRefClass
        '
        Me.cmbRefClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRefClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRefClass.Items.AddRange(New Object() {"Home Team"})
        Me.cmbRefClass.Location = New System.Drawing.Point(72, 72)
        Me.cmbRefClass.Name = "cmbRefClass"
        Me.cmbRefClass.Size = New System.Drawing.Size(147, 21)
        Me.cmbRefClass.TabIndex = 101
        Me.ToolTip1.SetToolTip(Me.cmbRefClass, "Limit Available Refs to this Class")
        '
        'txtPay6
        '
        Me.txtPay6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPay6.Location = New System.Drawing.Point(497, 240)
        Me.txtPay6.Name = "txtPay6"
        Me.txtPay6.Size = New System.Drawing.Size(56, 20)
        Me.txtPay6.TabIndex = 109
        Me.ToolTip1.SetToolTip(Me.txtPay6, "Ref6 Pay")
        '
        'txtPay5
        '
        Me.txtPay5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPay5.Location = New System.Drawing.Point(497, 216)
        Me.txtPay5.Name = "txtPay5"
        Me.txtPay5.Size = New System.Drawing.Size(56, 20)
        Me.txtPay5.TabIndex = 108
        Me.ToolTip1.SetToolTip(Me.txtPay5, "Ref5 Pay")
        '
        'txtPay4
        '
        Me.txtPay4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPay4.Location = New System.Drawing.Point(497, 192)
        Me.txtPay4.Name = "txtPay4"
        Me.txtPay4.Size = New System.Drawing.Size(56, 20)
        Me.txtPay4.TabIndex = 107
        Me.ToolTip1.SetToolTip(Me.txtPay4, "Ref4 Pay")
        '
        'txtPay3
        '
        Me.txtPay3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPay3.Location = New System.Drawing.Point(497, 168)
        Me.txtPay3.Name = "txtPay3"
        Me.txtPay3.Size = New System.Drawing.Size(56, 20)
        Me.txtPay3.TabIndex = 106
        Me.ToolTip1.SetToolTip(Me.txtPay3, "Ref3 Pay")
        '
        'txtPay2
        '
        Me.txtPay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPay2.Location = New System.Drawing.Point(497, 144)
        Me.txtPay2.Name = "txtPay2"
        Me.txtPay2.Size = New System.Drawing.Size(56, 20)
        Me.txtPay2.TabIndex = 105
        Me.ToolTip1.SetToolTip(Me.txtPay2, "Ref2 Pay")
        '
        'txtPay1
        '
        Me.txtPay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPay1.Location = New System.Drawing.Point(497, 120)
        Me.txtPay1.Name = "txtPay1"
        Me.txtPay1.Size = New System.Drawing.Size(56, 20)
        Me.txtPay1.TabIndex = 104
        Me.ToolTip1.SetToolTip(Me.txtPay1, "Ref1 Pay")
        '
        'ddlGameType
        '
        Me.ddlGameType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGameType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGameType.Items.AddRange(New Object() {"Home Team"})
        Me.ddlGameType.Location = New System.Drawing.Point(552, 130)
        Me.ddlGameType.Name = "ddlGameType"
        Me.ddlGameType.Size = New System.Drawing.Size(233, 21)
        Me.ddlGameType.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.ddlGameType, "Select the GameType")
        '
        'GrpRefs
        '
        Me.GrpRefs.Controls.Add(Me.txtPay6)
        Me.GrpRefs.Controls.Add(Me.txtPay5)
        Me.GrpRefs.Controls.Add(Me.txtPay4)
        Me.GrpRefs.Controls.Add(Me.txtPay3)
        Me.GrpRefs.Controls.Add(Me.txtPay2)
        Me.GrpRefs.Controls.Add(Me.txtPay1)
        Me.GrpRefs.Controls.Add(Me.Label5)
        Me.GrpRefs.Controls.Add(Me.cmbRefClass)
        Me.GrpRefs.Controls.Add(Me.Label20)
        Me.GrpRefs.Controls.Add(Me.chkRRef6)
        Me.GrpRefs.Controls.Add(Me.chkRRef5)
        Me.GrpRefs.Controls.Add(Me.chkRRef4)
        Me.GrpRefs.Controls.Add(Me.chkRRef3)
        Me.GrpRefs.Controls.Add(Me.chkRRef2)
        Me.GrpRefs.Controls.Add(Me.chkRRef1)
        Me.GrpRefs.Controls.Add(Me.chkRAll)
        Me.GrpRefs.Controls.Add(Me.Label19)
        Me.GrpRefs.Controls.Add(Me.chkAutomaticallyNotifyRefs)
        Me.GrpRefs.Controls.Add(Me.chkPRef6)
        Me.GrpRefs.Controls.Add(Me.chkCRef6)
        Me.GrpRefs.Controls.Add(Me.chkNRef6)
        Me.GrpRefs.Controls.Add(Me.chkPRef5)
        Me.GrpRefs.Controls.Add(Me.chkCRef5)
        Me.GrpRefs.Controls.Add(Me.chkNRef5)
        Me.GrpRefs.Controls.Add(Me.chkPRef4)
        Me.GrpRefs.Controls.Add(Me.chkCRef4)
        Me.GrpRefs.Controls.Add(Me.chkNRef4)
        Me.GrpRefs.Controls.Add(Me.chkPRef3)
        Me.GrpRefs.Controls.Add(Me.chkCRef3)
        Me.GrpRefs.Controls.Add(Me.chkNRef3)
        Me.GrpRefs.Controls.Add(Me.chkPRef2)
        Me.GrpRefs.Controls.Add(Me.chkCRef2)
        Me.GrpRefs.Controls.Add(Me.chkNRef2)
        Me.GrpRefs.Controls.Add(Me.chkPRef1)
        Me.GrpRefs.Controls.Add(Me.chkCRef1)
        Me.GrpRefs.Controls.Add(Me.chkNRef1)
        Me.GrpRefs.Controls.Add(Me.chkPAll)
        Me.GrpRefs.Controls.Add(Me.chkCAll)
        Me.GrpRefs.Controls.Add(Me.Label18)
        Me.GrpRefs.Controls.Add(Me.chkNAll)
        Me.GrpRefs.Controls.Add(Me.Label17)
        Me.GrpRefs.Controls.Add(Me.Label16)
        Me.GrpRefs.Controls.Add(Me.Label15)
        Me.GrpRefs.Controls.Add(Me.chkAvailRefs)
        Me.GrpRefs.Controls.Add(Me.btnEMR6)
        Me.GrpRefs.Controls.Add(Me.btnEMR5)
        Me.GrpRefs.Controls.Add(Me.btnEMR4)
        Me.GrpRefs.Controls.Add(Me.btnEMR3)
        Me.GrpRefs.Controls.Add(Me.btnEMR2)
        Me.GrpRefs.Controls.Add(Me.btnEMR1)
        Me.GrpRefs.Controls.Add(Me.btnEMAll)
        Me.GrpRefs.Controls.Add(Me.cmbRef6)
        Me.GrpRefs.Controls.Add(Me.lblRef6)
        Me.GrpRefs.Controls.Add(Me.cmbRef5)
        Me.GrpRefs.Controls.Add(Me.lblRef5)
        Me.GrpRefs.Controls.Add(Me.cmbRef4)
        Me.GrpRefs.Controls.Add(Me.lblRef4)
        Me.GrpRefs.Controls.Add(Me.cmbRef3)
        Me.GrpRefs.Controls.Add(Me.lblRef3)
        Me.GrpRefs.Controls.Add(Me.cmbNumberRefs)
        Me.GrpRefs.Controls.Add(Me.Label4)
        Me.GrpRefs.Controls.Add(Me.cmbRef2)
        Me.GrpRefs.Controls.Add(Me.lblRef2)
        Me.GrpRefs.Controls.Add(Me.cmbRef1)
        Me.GrpRefs.Controls.Add(Me.lblRef1)
        Me.GrpRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpRefs.Location = New System.Drawing.Point(288, 171)
        Me.GrpRefs.Name = "GrpRefs"
        Me.GrpRefs.Size = New System.Drawing.Size(559, 271)
        Me.GrpRefs.TabIndex = 10
        Me.GrpRefs.TabStop = False
        Me.GrpRefs.Text = "Refs"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(512, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 13)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Pay"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(7, 70)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 23)
        Me.Label20.TabIndex = 102
        Me.Label20.Text = "Class:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRRef6
        '
        Me.chkRRef6.AutoSize = True
        Me.chkRRef6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRRef6.Location = New System.Drawing.Point(426, 246)
        Me.chkRRef6.Name = "chkRRef6"
        Me.chkRRef6.Size = New System.Drawing.Size(15, 14)
        Me.chkRRef6.TabIndex = 100
        Me.chkRRef6.UseVisualStyleBackColor = True
        '
        'chkRRef5
        '
        Me.chkRRef5.AutoSize = True
        Me.chkRRef5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRRef5.Location = New System.Drawing.Point(426, 222)
        Me.chkRRef5.Name = "chkRRef5"
        Me.chkRRef5.Size = New System.Drawing.Size(15, 14)
        Me.chkRRef5.TabIndex = 99
        Me.chkRRef5.UseVisualStyleBackColor = True
        '
        'chkRRef4
        '
        Me.chkRRef4.AutoSize = True
        Me.chkRRef4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRRef4.Location = New System.Drawing.Point(426, 198)
        Me.chkRRef4.Name = "chkRRef4"
        Me.chkRRef4.Size = New System.Drawing.Size(15, 14)
        Me.chkRRef4.TabIndex = 98
        Me.chkRRef4.UseVisualStyleBackColor = True
        '
        'chkRRef3
        '
        Me.chkRRef3.AutoSize = True
        Me.chkRRef3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRRef3.Location = New System.Drawing.Point(426, 174)
        Me.chkRRef3.Name = "chkRRef3"
        Me.chkRRef3.Size = New System.Drawing.Size(15, 14)
        Me.chkRRef3.TabIndex = 97
        Me.chkRRef3.UseVisualStyleBackColor = True
        '
        'chkRRef2
        '
        Me.chkRRef2.AutoSize = True
        Me.chkRRef2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRRef2.Location = New System.Drawing.Point(426, 150)
        Me.chkRRef2.Name = "chkRRef2"
        Me.chkRRef2.Size = New System.Drawing.Size(15, 14)
        Me.chkRRef2.TabIndex = 96
        Me.chkRRef2.UseVisualStyleBackColor = True
        '
        'chkRRef1
        '
        Me.chkRRef1.AutoSize = True
        Me.chkRRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRRef1.Location = New System.Drawing.Point(426, 126)
        Me.chkRRef1.Name = "chkRRef1"
        Me.chkRRef1.Size = New System.Drawing.Size(15, 14)
        Me.chkRRef1.TabIndex = 95
        Me.chkRRef1.UseVisualStyleBackColor = True
        '
        'chkRAll
        '
        Me.chkRAll.AutoSize = True
        Me.chkRAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRAll.Location = New System.Drawing.Point(426, 80)
        Me.chkRAll.Name = "chkRAll"
        Me.chkRAll.Size = New System.Drawing.Size(15, 14)
        Me.chkRAll.TabIndex = 94
        Me.chkRAll.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(409, 102)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 13)
        Me.Label19.TabIndex = 93
        Me.Label19.Text = "Reminded"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPRef6
        '
        Me.chkPRef6.AutoSize = True
        Me.chkPRef6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPRef6.Location = New System.Drawing.Point(476, 246)
        Me.chkPRef6.Name = "chkPRef6"
        Me.chkPRef6.Size = New System.Drawing.Size(15, 14)
        Me.chkPRef6.TabIndex = 91
        Me.chkPRef6.UseVisualStyleBackColor = True
        '
        'chkCRef6
        '
        Me.chkCRef6.AutoSize = True
        Me.chkCRef6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCRef6.Location = New System.Drawing.Point(370, 246)
        Me.chkCRef6.Name = "chkCRef6"
        Me.chkCRef6.Size = New System.Drawing.Size(15, 14)
        Me.chkCRef6.TabIndex = 90
        Me.chkCRef6.UseVisualStyleBackColor = True
        '
        'chkNRef6
        '
        Me.chkNRef6.AutoSize = True
        Me.chkNRef6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNRef6.Location = New System.Drawing.Point(321, 246)
        Me.chkNRef6.Name = "chkNRef6"
        Me.chkNRef6.Size = New System.Drawing.Size(15, 14)
        Me.chkNRef6.TabIndex = 89
        Me.chkNRef6.UseVisualStyleBackColor = True
        '
        'chkPRef5
        '
        Me.chkPRef5.AutoSize = True
        Me.chkPRef5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPRef5.Location = New System.Drawing.Point(476, 222)
        Me.chkPRef5.Name = "chkPRef5"
        Me.chkPRef5.Size = New System.Drawing.Size(15, 14)
        Me.chkPRef5.TabIndex = 88
        Me.chkPRef5.UseVisualStyleBackColor = True
        '
        'chkCRef5
        '
        Me.chkCRef5.AutoSize = True
        Me.chkCRef5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCRef5.Location = New System.Drawing.Point(370, 222)
        Me.chkCRef5.Name = "chkCRef5"
        Me.chkCRef5.Size = New System.Drawing.Size(15, 14)
        Me.chkCRef5.TabIndex = 87
        Me.chkCRef5.UseVisualStyleBackColor = True
        '
        'chkNRef5
        '
        Me.chkNRef5.AutoSize = True
        Me.chkNRef5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNRef5.Location = New System.Drawing.Point(321, 222)
        Me.chkNRef5.Name = "chkNRef5"
        Me.chkNRef5.Size = New System.Drawing.Size(15, 14)
        Me.chkNRef5.TabIndex = 86
        Me.chkNRef5.UseVisualStyleBackColor = True
        '
        'chkPRef4
        '
        Me.chkPRef4.AutoSize = True
        Me.chkPRef4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPRef4.Location = New System.Drawing.Point(476, 198)
        Me.chkPRef4.Name = "chkPRef4"
        Me.chkPRef4.Size = New System.Drawing.Size(15, 14)
        Me.chkPRef4.TabIndex = 85
        Me.chkPRef4.UseVisualStyleBackColor = True
        '
        'chkCRef4
        '
        Me.chkCRef4.AutoSize = True
        Me.chkCRef4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCRef4.Location = New System.Drawing.Point(370, 198)
        Me.chkCRef4.Name = "chkCRef4"
        Me.chkCRef4.Size = New System.Drawing.Size(15, 14)
        Me.chkCRef4.TabIndex = 84
        Me.chkCRef4.UseVisualStyleBackColor = True
        '
        'chkNRef4
        '
        Me.chkNRef4.AutoSize = True
        Me.chkNRef4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNRef4.Location = New System.Drawing.Point(321, 198)
        Me.chkNRef4.Name = "chkNRef4"
        Me.chkNRef4.Size = New System.Drawing.Size(15, 14)
        Me.chkNRef4.TabIndex = 83
        Me.chkNRef4.UseVisualStyleBackColor = True
        '
        'chkPRef3
        '
        Me.chkPRef3.AutoSize = True
        Me.chkPRef3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPRef3.Location = New System.Drawing.Point(476, 174)
        Me.chkPRef3.Name = "chkPRef3"
        Me.chkPRef3.Size = New System.Drawing.Size(15, 14)
        Me.chkPRef3.TabIndex = 82
        Me.chkPRef3.UseVisualStyleBackColor = True
        '
        'chkCRef3
        '
        Me.chkCRef3.AutoSize = True
        Me.chkCRef3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCRef3.Location = New System.Drawing.Point(370, 174)
        Me.chkCRef3.Name = "chkCRef3"
        Me.chkCRef3.Size = New System.Drawing.Size(15, 14)
        Me.chkCRef3.TabIndex = 81
        Me.chkCRef3.UseVisualStyleBackColor = True
        '
        'chkNRef3
        '
        Me.chkNRef3.AutoSize = True
        Me.chkNRef3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNRef3.Location = New System.Drawing.Point(321, 174)
        Me.chkNRef3.Name = "chkNRef3"
        Me.chkNRef3.Size = New System.Drawing.Size(15, 14)
        Me.chkNRef3.TabIndex = 80
        Me.chkNRef3.UseVisualStyleBackColor = True
        '
        'chkPRef2
        '
        Me.chkPRef2.AutoSize = True
        Me.chkPRef2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPRef2.Location = New System.Drawing.Point(476, 150)
        Me.chkPRef2.Name = "chkPRef2"
        Me.chkPRef2.Size = New System.Drawing.Size(15, 14)
        Me.chkPRef2.TabIndex = 79
        Me.chkPRef2.UseVisualStyleBackColor = True
        '
        'chkCRef2
        '
        Me.chkCRef2.AutoSize = True
        Me.chkCRef2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCRef2.Location = New System.Drawing.Point(370, 150)
        Me.chkCRef2.Name = "chkCRef2"
        Me.chkCRef2.Size = New System.Drawing.Size(15, 14)
        Me.chkCRef2.TabIndex = 78
        Me.chkCRef2.UseVisualStyleBackColor = True
        '
        'chkNRef2
        '
        Me.chkNRef2.AutoSize = True
        Me.chkNRef2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNRef2.Location = New System.Drawing.Point(321, 150)
        Me.chkNRef2.Name = "chkNRef2"
        Me.chkNRef2.Size = New System.Drawing.Size(15, 14)
        Me.chkNRef2.TabIndex = 77
        Me.chkNRef2.UseVisualStyleBackColor = True
        '
        'chkPRef1
        '
        Me.chkPRef1.AutoSize = True
        Me.chkPRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPRef1.Location = New System.Drawing.Point(476, 126)
        Me.chkPRef1.Name = "chkPRef1"
        Me.chkPRef1.Size = New System.Drawing.Size(15, 14)
        Me.chkPRef1.TabIndex = 76
        Me.chkPRef1.UseVisualStyleBackColor = True
        '
        'chkCRef1
        '
        Me.chkCRef1.AutoSize = True
        Me.chkCRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCRef1.Location = New System.Drawing.Point(370, 126)
        Me.chkCRef1.Name = "chkCRef1"
        Me.chkCRef1.Size = New System.Drawing.Size(15, 14)
        Me.chkCRef1.TabIndex = 75
        Me.chkCRef1.UseVisualStyleBackColor = True
        '
        'chkNRef1
        '
        Me.chkNRef1.AutoSize = True
        Me.chkNRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNRef1.Location = New System.Drawing.Point(321, 126)
        Me.chkNRef1.Name = "chkNRef1"
        Me.chkNRef1.Size = New System.Drawing.Size(15, 14)
        Me.chkNRef1.TabIndex = 74
        Me.chkNRef1.UseVisualStyleBackColor = True
        '
        'chkPAll
        '
        Me.chkPAll.AutoSize = True
        Me.chkPAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPAll.Location = New System.Drawing.Point(476, 80)
        Me.chkPAll.Name = "chkPAll"
        Me.chkPAll.Size = New System.Drawing.Size(15, 14)
        Me.chkPAll.TabIndex = 73
        Me.chkPAll.UseVisualStyleBackColor = True
        '
        'chkCAll
        '
        Me.chkCAll.AutoSize = True
        Me.chkCAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCAll.Location = New System.Drawing.Point(370, 80)
        Me.chkCAll.Name = "chkCAll"
        Me.chkCAll.Size = New System.Drawing.Size(15, 14)
        Me.chkCAll.TabIndex = 72
        Me.chkCAll.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(251, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 13)
        Me.Label18.TabIndex = 71
        Me.Label18.Text = "Check All:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkNAll
        '
        Me.chkNAll.AutoSize = True
        Me.chkNAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNAll.Location = New System.Drawing.Point(321, 80)
        Me.chkNAll.Name = "chkNAll"
        Me.chkNAll.Size = New System.Drawing.Size(15, 14)
        Me.chkNAll.TabIndex = 44
        Me.chkNAll.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(469, 102)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 70
        Me.Label17.Text = "Paid"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(353, 102)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 69
        Me.Label16.Text = "Confirmed"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(308, 102)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 68
        Me.Label15.Text = "Notified"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAvailRefs
        '
        Me.chkAvailRefs.AutoSize = True
        Me.chkAvailRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAvailRefs.Location = New System.Drawing.Point(72, 42)
        Me.chkAvailRefs.Name = "chkAvailRefs"
        Me.chkAvailRefs.Size = New System.Drawing.Size(118, 17)
        Me.chkAvailRefs.TabIndex = 67
        Me.chkAvailRefs.Text = "Available Refs Only"
        Me.chkAvailRefs.UseVisualStyleBackColor = True
        '
        'lblRef6
        '
        Me.lblRef6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef6.Location = New System.Drawing.Point(15, 243)
        Me.lblRef6.Name = "lblRef6"
        Me.lblRef6.Size = New System.Drawing.Size(56, 22)
        Me.lblRef6.TabIndex = 59
        Me.lblRef6.Text = "Ref6:"
        Me.lblRef6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRef5
        '
        Me.lblRef5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef5.Location = New System.Drawing.Point(15, 219)
        Me.lblRef5.Name = "lblRef5"
        Me.lblRef5.Size = New System.Drawing.Size(56, 22)
        Me.lblRef5.TabIndex = 57
        Me.lblRef5.Text = "Ref5:"
        Me.lblRef5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRef4
        '
        Me.lblRef4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef4.Location = New System.Drawing.Point(15, 195)
        Me.lblRef4.Name = "lblRef4"
        Me.lblRef4.Size = New System.Drawing.Size(56, 22)
        Me.lblRef4.TabIndex = 55
        Me.lblRef4.Text = "Ref4:"
        Me.lblRef4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRef3
        '
        Me.lblRef3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef3.Location = New System.Drawing.Point(15, 171)
        Me.lblRef3.Name = "lblRef3"
        Me.lblRef3.Size = New System.Drawing.Size(56, 22)
        Me.lblRef3.TabIndex = 53
        Me.lblRef3.Text = "Ref3:"
        Me.lblRef3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 23)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "# of Refs:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRef2
        '
        Me.lblRef2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef2.Location = New System.Drawing.Point(15, 147)
        Me.lblRef2.Name = "lblRef2"
        Me.lblRef2.Size = New System.Drawing.Size(56, 22)
        Me.lblRef2.TabIndex = 49
        Me.lblRef2.Text = "Ref2:"
        Me.lblRef2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRef1
        '
        Me.lblRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef1.Location = New System.Drawing.Point(5, 123)
        Me.lblRef1.Name = "lblRef1"
        Me.lblRef1.Size = New System.Drawing.Size(66, 22)
        Me.lblRef1.TabIndex = 25
        Me.lblRef1.Text = "Head Ref1:"
        Me.lblRef1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpGameStats
        '
        Me.GrpGameStats.Controls.Add(Me.txtComments)
        Me.GrpGameStats.Controls.Add(Me.Label14)
        Me.GrpGameStats.Controls.Add(Me.cmbWinner)
        Me.GrpGameStats.Controls.Add(Me.cmbStatus)
        Me.GrpGameStats.Controls.Add(Me.Label9)
        Me.GrpGameStats.Controls.Add(Me.Label8)
        Me.GrpGameStats.Controls.Add(Me.Label7)
        Me.GrpGameStats.Controls.Add(Me.txtScore)
        Me.GrpGameStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpGameStats.Location = New System.Drawing.Point(8, 171)
        Me.GrpGameStats.Name = "GrpGameStats"
        Me.GrpGameStats.Size = New System.Drawing.Size(268, 271)
        Me.GrpGameStats.TabIndex = 3
        Me.GrpGameStats.TabStop = False
        Me.GrpGameStats.Text = "Game Stats"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(11, 96)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(246, 22)
        Me.Label14.TabIndex = 60
        Me.Label14.Text = "Comments"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 24)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "Game Winner:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 24)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Game Status:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 22)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Game Score:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(462, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 24)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Game Time:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(462, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 23)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Game Site:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(462, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 24)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Game Date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnHelp)
        Me.grpBtn.Controls.Add(Me.cmdClose)
        Me.grpBtn.Controls.Add(Me.cmdNext)
        Me.grpBtn.Controls.Add(Me.cmdPrevious)
        Me.grpBtn.Controls.Add(Me.cmdDelete)
        Me.grpBtn.Controls.Add(Me.cmdSave)
        Me.grpBtn.Location = New System.Drawing.Point(162, 448)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(534, 42)
        Me.grpBtn.TabIndex = 20
        Me.grpBtn.TabStop = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 22)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "League:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(103, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "Game:"
        '
        'gbLimitTeams
        '
        Me.gbLimitTeams.Controls.Add(Me.lblOrgLimit)
        Me.gbLimitTeams.Controls.Add(Me.cmbOrg)
        Me.gbLimitTeams.Controls.Add(Me.Label10)
        Me.gbLimitTeams.Controls.Add(Me.cmbTeamType)
        Me.gbLimitTeams.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLimitTeams.Location = New System.Drawing.Point(74, 27)
        Me.gbLimitTeams.Name = "gbLimitTeams"
        Me.gbLimitTeams.Size = New System.Drawing.Size(368, 70)
        Me.gbLimitTeams.TabIndex = 44
        Me.gbLimitTeams.TabStop = False
        Me.gbLimitTeams.Text = "Limit Selectable Teams"
        '
        'lblOrgLimit
        '
        Me.lblOrgLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrgLimit.Location = New System.Drawing.Point(11, 15)
        Me.lblOrgLimit.Name = "lblOrgLimit"
        Me.lblOrgLimit.Size = New System.Drawing.Size(107, 22)
        Me.lblOrgLimit.TabIndex = 43
        Me.lblOrgLimit.Text = "Organization Name:"
        Me.lblOrgLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(462, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 23)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "Game Type:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'formGameAddEdit
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(859, 506)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ddlGameType)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.gbLimitTeams)
        Me.Controls.Add(Me.cmbGameSite)
        Me.Controls.Add(Me.dtpGameTime)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.grpBtn)
        Me.Controls.Add(Me.GrpGameStats)
        Me.Controls.Add(Me.GrpRefs)
        Me.Controls.Add(Me.cmbVisitingTeam)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHomeTeam)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbItems)
        Me.Controls.Add(Me.dtpGameDate)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formGameAddEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Game - Add, Edit, Delete"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpRefs.ResumeLayout(False)
        Me.GrpRefs.PerformLayout()
        Me.GrpGameStats.ResumeLayout(False)
        Me.GrpGameStats.PerformLayout()
        Me.grpBtn.ResumeLayout(False)
        Me.gbLimitTeams.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
