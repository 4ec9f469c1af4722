<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDABuilder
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

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents clbDims As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents clbMeasures As System.Windows.Forms.CheckedListBox
    Friend WithEvents gbDatabase As System.Windows.Forms.GroupBox
    Friend WithEvents tabDatabase As System.Windows.Forms.TabControl
    Friend WithEvents MSAccess As System.Windows.Forms.TabPage
    Friend WithEvents lblMDAFile As System.Windows.Forms.Label
    Friend WithEvents txtMDAFile As System.Windows.Forms.TextBox
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents MSSqlServer As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkNoMeasureDim As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseSortFields As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gbDimensionalAttributes As System.Windows.Forms.GroupBox
    Friend WithEvents rbNoAttributes As System.Windows.Forms.RadioButton
    Friend WithEvents rbAllAttributes As System.Windows.Forms.RadioButton
    Friend WithEvents rbPromptAttributes As System.Windows.Forms.RadioButton
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents txtSServer As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rbSqlServerAuth As System.Windows.Forms.RadioButton
    Friend WithEvents rbWindowsAuth As System.Windows.Forms.RadioButton
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rbForceAttributes As System.Windows.Forms.RadioButton
    Private WithEvents cmbSSDatabase As System.Windows.Forms.ComboBox
    Private WithEvents btnLoadDatabases As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDABuilder))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNoMeasureDim = New System.Windows.Forms.CheckBox()
        Me.chkUseSortFields = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.clbMeasures = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.clbDims = New System.Windows.Forms.CheckedListBox()
        Me.gbDatabase = New System.Windows.Forms.GroupBox()
        Me.tabDatabase = New System.Windows.Forms.TabControl()
        Me.MSAccess = New System.Windows.Forms.TabPage()
        Me.lblMDAFile = New System.Windows.Forms.Label()
        Me.txtMDAFile = New System.Windows.Forms.TextBox()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.MSSqlServer = New System.Windows.Forms.TabPage()
        Me.cmbSSDatabase = New System.Windows.Forms.ComboBox()
        Me.btnLoadDatabases = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rbSqlServerAuth = New System.Windows.Forms.RadioButton()
        Me.rbWindowsAuth = New System.Windows.Forms.RadioButton()
        Me.txtSServer = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbDimensionalAttributes = New System.Windows.Forms.GroupBox()
        Me.rbForceAttributes = New System.Windows.Forms.RadioButton()
        Me.rbPromptAttributes = New System.Windows.Forms.RadioButton()
        Me.rbAllAttributes = New System.Windows.Forms.RadioButton()
        Me.rbNoAttributes = New System.Windows.Forms.RadioButton()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.GroupBox1.SuspendLayout()
        Me.gbDatabase.SuspendLayout()
        Me.tabDatabase.SuspendLayout()
        Me.MSAccess.SuspendLayout()
        Me.MSSqlServer.SuspendLayout()
        Me.gbDimensionalAttributes.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(162, 562)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&Ok"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(251, 562)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkNoMeasureDim)
        Me.GroupBox1.Controls.Add(Me.chkUseSortFields)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.clbMeasures)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.clbDims)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 127)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(544, 318)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Output Database Dimension Information"
        '
        'chkNoMeasureDim
        '
        Me.chkNoMeasureDim.AutoSize = True
        Me.chkNoMeasureDim.Enabled = False
        Me.chkNoMeasureDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoMeasureDim.Location = New System.Drawing.Point(280, 297)
        Me.chkNoMeasureDim.Name = "chkNoMeasureDim"
        Me.chkNoMeasureDim.Size = New System.Drawing.Size(192, 17)
        Me.chkNoMeasureDim.TabIndex = 14
        Me.chkNoMeasureDim.Text = "Don't create a Measure Dimension."
        Me.ToolTip1.SetToolTip(Me.chkNoMeasureDim, "Only available if One Measure Field is selected." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This will p" & _
                "revent the creation of Database Measure Calculations" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "within MDAccess.")
        Me.chkNoMeasureDim.UseVisualStyleBackColor = True
        '
        'chkUseSortFields
        '
        Me.chkUseSortFields.AutoSize = True
        Me.chkUseSortFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseSortFields.Location = New System.Drawing.Point(16, 297)
        Me.chkUseSortFields.Name = "chkUseSortFields"
        Me.chkUseSortFields.Size = New System.Drawing.Size(159, 17)
        Me.chkUseSortFields.TabIndex = 13
        Me.chkUseSortFields.Text = "Just use Existing Sort Fields."
        Me.ToolTip1.SetToolTip(Me.chkUseSortFields, "Only Available if Current Element Table is already sorted" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on at least one" & _
                " Fields.")
        Me.chkUseSortFields.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(280, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 48)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "These are the Numeric Fields to collapse for each combination of the Other (non-Me" & _
            "asure) dimensional key indices."
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(19, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(248, 46)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "A Dimension will be created for each selected Field.  It will contain an Element " & _
            "for each unique value in that Dimension Field."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(17, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(248, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Dimensions"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(280, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(248, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Measure Dimension Elements"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(280, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(248, 31)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Select the Fields to become Elements in the additional 'Measure' Dimension:"
        '
        'clbMeasures
        '
        Me.clbMeasures.CheckOnClick = True
        Me.clbMeasures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbMeasures.Location = New System.Drawing.Point(280, 122)
        Me.clbMeasures.Name = "clbMeasures"
        Me.clbMeasures.Size = New System.Drawing.Size(248, 169)
        Me.clbMeasures.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 21)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Select the Fields to become Dimensions:"
        '
        'clbDims
        '
        Me.clbDims.CheckOnClick = True
        Me.clbDims.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbDims.Location = New System.Drawing.Point(16, 122)
        Me.clbDims.Name = "clbDims"
        Me.clbDims.Size = New System.Drawing.Size(248, 169)
        Me.clbDims.TabIndex = 5
        '
        'gbDatabase
        '
        Me.gbDatabase.Controls.Add(Me.tabDatabase)
        Me.gbDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDatabase.Location = New System.Drawing.Point(16, 13)
        Me.gbDatabase.Name = "gbDatabase"
        Me.gbDatabase.Size = New System.Drawing.Size(544, 108)
        Me.gbDatabase.TabIndex = 9
        Me.gbDatabase.TabStop = False
        Me.gbDatabase.Text = "Output Database Type"
        '
        'tabDatabase
        '
        Me.tabDatabase.Controls.Add(Me.MSAccess)
        Me.tabDatabase.Controls.Add(Me.MSSqlServer)
        Me.tabDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabDatabase.Location = New System.Drawing.Point(16, 19)
        Me.tabDatabase.Name = "tabDatabase"
        Me.tabDatabase.SelectedIndex = 0
        Me.tabDatabase.Size = New System.Drawing.Size(512, 80)
        Me.tabDatabase.TabIndex = 6
        '
        'MSAccess
        '
        Me.MSAccess.Controls.Add(Me.lblMDAFile)
        Me.MSAccess.Controls.Add(Me.txtMDAFile)
        Me.MSAccess.Controls.Add(Me.btnSelect)
        Me.MSAccess.Location = New System.Drawing.Point(4, 22)
        Me.MSAccess.Name = "MSAccess"
        Me.MSAccess.Padding = New System.Windows.Forms.Padding(3)
        Me.MSAccess.Size = New System.Drawing.Size(504, 54)
        Me.MSAccess.TabIndex = 0
        Me.MSAccess.Text = "MS Access"
        Me.MSAccess.UseVisualStyleBackColor = True
        '
        'lblMDAFile
        '
        Me.lblMDAFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMDAFile.Location = New System.Drawing.Point(16, 3)
        Me.lblMDAFile.Name = "lblMDAFile"
        Me.lblMDAFile.Size = New System.Drawing.Size(409, 16)
        Me.lblMDAFile.TabIndex = 8
        Me.lblMDAFile.Text = "Output Database File"
        Me.lblMDAFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMDAFile
        '
        Me.txtMDAFile.Location = New System.Drawing.Point(16, 22)
        Me.txtMDAFile.Name = "txtMDAFile"
        Me.txtMDAFile.Size = New System.Drawing.Size(409, 20)
        Me.txtMDAFile.TabIndex = 7
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(431, 19)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(57, 24)
        Me.btnSelect.TabIndex = 6
        Me.btnSelect.Text = "&Select"
        '
        'MSSqlServer
        '
        Me.MSSqlServer.Controls.Add(Me.cmbSSDatabase)
        Me.MSSqlServer.Controls.Add(Me.btnLoadDatabases)
        Me.MSSqlServer.Controls.Add(Me.txtPassword)
        Me.MSSqlServer.Controls.Add(Me.Label8)
        Me.MSSqlServer.Controls.Add(Me.txtUsername)
        Me.MSSqlServer.Controls.Add(Me.Label9)
        Me.MSSqlServer.Controls.Add(Me.rbSqlServerAuth)
        Me.MSSqlServer.Controls.Add(Me.rbWindowsAuth)
        Me.MSSqlServer.Controls.Add(Me.txtSServer)
        Me.MSSqlServer.Controls.Add(Me.Label7)
        Me.MSSqlServer.Location = New System.Drawing.Point(4, 22)
        Me.MSSqlServer.Name = "MSSqlServer"
        Me.MSSqlServer.Padding = New System.Windows.Forms.Padding(3)
        Me.MSSqlServer.Size = New System.Drawing.Size(504, 54)
        Me.MSSqlServer.TabIndex = 1
        Me.MSSqlServer.Text = "MS Sql Server"
        Me.MSSqlServer.UseVisualStyleBackColor = True
        '
        'cmbSSDatabase
        '
        Me.cmbSSDatabase.FormattingEnabled = True
        Me.cmbSSDatabase.Location = New System.Drawing.Point(83, 28)
        Me.cmbSSDatabase.Name = "cmbSSDatabase"
        Me.cmbSSDatabase.Size = New System.Drawing.Size(98, 21)
        Me.cmbSSDatabase.TabIndex = 21
        '
        'btnLoadDatabases
        '
        Me.btnLoadDatabases.Location = New System.Drawing.Point(2, 26)
        Me.btnLoadDatabases.Name = "btnLoadDatabases"
        Me.btnLoadDatabases.Size = New System.Drawing.Size(75, 23)
        Me.btnLoadDatabases.TabIndex = 20
        Me.btnLoadDatabases.Text = "Load DBs"
        Me.ToolTip1.SetToolTip(Me.btnLoadDatabases, "Load the Databases into the Combo Box")
        Me.btnLoadDatabases.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(411, 27)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(87, 20)
        Me.txtPassword.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Enabled = False
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(349, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Password:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUsername
        '
        Me.txtUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(411, 6)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(87, 20)
        Me.txtUsername.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Enabled = False
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(347, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Username:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbSqlServerAuth
        '
        Me.rbSqlServerAuth.AutoSize = True
        Me.rbSqlServerAuth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSqlServerAuth.Location = New System.Drawing.Point(198, 28)
        Me.rbSqlServerAuth.Name = "rbSqlServerAuth"
        Me.rbSqlServerAuth.Size = New System.Drawing.Size(145, 17)
        Me.rbSqlServerAuth.TabIndex = 13
        Me.rbSqlServerAuth.Text = "Sql Server Authentication"
        Me.rbSqlServerAuth.UseVisualStyleBackColor = True
        '
        'rbWindowsAuth
        '
        Me.rbWindowsAuth.AutoSize = True
        Me.rbWindowsAuth.Checked = True
        Me.rbWindowsAuth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWindowsAuth.Location = New System.Drawing.Point(198, 7)
        Me.rbWindowsAuth.Name = "rbWindowsAuth"
        Me.rbWindowsAuth.Size = New System.Drawing.Size(140, 17)
        Me.rbWindowsAuth.TabIndex = 12
        Me.rbWindowsAuth.TabStop = True
        Me.rbWindowsAuth.Text = "Windows Authentication"
        Me.rbWindowsAuth.UseVisualStyleBackColor = True
        '
        'txtSServer
        '
        Me.txtSServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSServer.Location = New System.Drawing.Point(83, 6)
        Me.txtSServer.Name = "txtSServer"
        Me.txtSServer.Size = New System.Drawing.Size(98, 20)
        Me.txtSServer.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Server:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbDimensionalAttributes
        '
        Me.gbDimensionalAttributes.Controls.Add(Me.rbForceAttributes)
        Me.gbDimensionalAttributes.Controls.Add(Me.rbPromptAttributes)
        Me.gbDimensionalAttributes.Controls.Add(Me.rbAllAttributes)
        Me.gbDimensionalAttributes.Controls.Add(Me.rbNoAttributes)
        Me.gbDimensionalAttributes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDimensionalAttributes.Location = New System.Drawing.Point(16, 452)
        Me.gbDimensionalAttributes.Name = "gbDimensionalAttributes"
        Me.gbDimensionalAttributes.Size = New System.Drawing.Size(544, 104)
        Me.gbDimensionalAttributes.TabIndex = 10
        Me.gbDimensionalAttributes.TabStop = False
        Me.gbDimensionalAttributes.Text = "Output Database Dimensional Attribute Options"
        '
        'rbForceAttributes
        '
        Me.rbForceAttributes.AutoSize = True
        Me.rbForceAttributes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbForceAttributes.Location = New System.Drawing.Point(16, 80)
        Me.rbForceAttributes.Name = "rbForceAttributes"
        Me.rbForceAttributes.Size = New System.Drawing.Size(484, 17)
        Me.rbForceAttributes.TabIndex = 3
        Me.rbForceAttributes.Text = "Add Selected Dimensional Attribute Fields (with or without Qualifying) (use first" & _
            " value encountered)"
        Me.rbForceAttributes.UseVisualStyleBackColor = True
        '
        'rbPromptAttributes
        '
        Me.rbPromptAttributes.AutoSize = True
        Me.rbPromptAttributes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPromptAttributes.Location = New System.Drawing.Point(16, 60)
        Me.rbPromptAttributes.Name = "rbPromptAttributes"
        Me.rbPromptAttributes.Size = New System.Drawing.Size(270, 17)
        Me.rbPromptAttributes.TabIndex = 2
        Me.rbPromptAttributes.Text = "Add Selected Qualifying Dimensional Attribute Fields"
        Me.rbPromptAttributes.UseVisualStyleBackColor = True
        '
        'rbAllAttributes
        '
        Me.rbAllAttributes.AutoSize = True
        Me.rbAllAttributes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAllAttributes.Location = New System.Drawing.Point(16, 40)
        Me.rbAllAttributes.Name = "rbAllAttributes"
        Me.rbAllAttributes.Size = New System.Drawing.Size(239, 17)
        Me.rbAllAttributes.TabIndex = 1
        Me.rbAllAttributes.Text = "Add All Qualifying Dimensional Attribute Fields"
        Me.rbAllAttributes.UseVisualStyleBackColor = True
        '
        'rbNoAttributes
        '
        Me.rbNoAttributes.AutoSize = True
        Me.rbNoAttributes.Checked = True
        Me.rbNoAttributes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNoAttributes.Location = New System.Drawing.Point(16, 20)
        Me.rbNoAttributes.Name = "rbNoAttributes"
        Me.rbNoAttributes.Size = New System.Drawing.Size(193, 17)
        Me.rbNoAttributes.TabIndex = 0
        Me.rbNoAttributes.TabStop = True
        Me.rbNoAttributes.Text = "Add No Dimensional Attribute Fields"
        Me.rbNoAttributes.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(340, 562)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 11
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'frmMDABuilder
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(576, 597)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.gbDimensionalAttributes)
        Me.Controls.Add(Me.gbDatabase)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMDABuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MDA Output Database Specifications"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbDatabase.ResumeLayout(False)
        Me.tabDatabase.ResumeLayout(False)
        Me.MSAccess.ResumeLayout(False)
        Me.MSAccess.PerformLayout()
        Me.MSSqlServer.ResumeLayout(False)
        Me.MSSqlServer.PerformLayout()
        Me.gbDimensionalAttributes.ResumeLayout(False)
        Me.gbDimensionalAttributes.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
