<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCreateGames
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.dteGameDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.btnSelectTeams = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNumberOfGames = New System.Windows.Forms.Label()
        Me.rbRoundRobin = New System.Windows.Forms.RadioButton()
        Me.gbSchedule = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbIncrementRounds = New System.Windows.Forms.RadioButton()
        Me.rbIncrementGames = New System.Windows.Forms.RadioButton()
        Me.rbSingleElim = New System.Windows.Forms.RadioButton()
        Me.ddlNumber = New System.Windows.Forms.ComboBox()
        Me.ddlUnits = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbGameSites = New System.Windows.Forms.GroupBox()
        Me.lblNumberOfSites = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSelectGenGameSites = New System.Windows.Forms.Button()
        Me.rbGSGenFields = New System.Windows.Forms.RadioButton()
        Me.rbGSHome = New System.Windows.Forms.RadioButton()
        Me.btnCreateGames = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblNumberOfTeams = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbSchedule.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbGameSites.SuspendLayout()
        Me.SuspendLayout()
        '
        'dteGameDate
        '
        Me.dteGameDate.CustomFormat = "MM/dd/yy - dddd - hh:mm tt "
        Me.dteGameDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.dteGameDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteGameDate.Location = New System.Drawing.Point(255, 48)
        Me.dteGameDate.Name = "dteGameDate"
        Me.dteGameDate.Size = New System.Drawing.Size(207, 20)
        Me.dteGameDate.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(70, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 24)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "First Game Starting Date/Time:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(362, 412)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Text = "&Help"
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(202, 412)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(75, 23)
        Me.btnDone.TabIndex = 1
        Me.btnDone.Text = "&Done"
        '
        'btnSelectTeams
        '
        Me.btnSelectTeams.Location = New System.Drawing.Point(204, 12)
        Me.btnSelectTeams.Name = "btnSelectTeams"
        Me.btnSelectTeams.Size = New System.Drawing.Size(231, 23)
        Me.btnSelectTeams.TabIndex = 53
        Me.btnSelectTeams.Text = "Select Teams to Create Games Between"
        Me.btnSelectTeams.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(207, 375)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 24)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Number of New Games Created:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNumberOfGames
        '
        Me.lblNumberOfGames.AutoSize = True
        Me.lblNumberOfGames.Location = New System.Drawing.Point(392, 381)
        Me.lblNumberOfGames.Name = "lblNumberOfGames"
        Me.lblNumberOfGames.Size = New System.Drawing.Size(39, 13)
        Me.lblNumberOfGames.TabIndex = 55
        Me.lblNumberOfGames.Text = "Label4"
        '
        'rbRoundRobin
        '
        Me.rbRoundRobin.AutoSize = True
        Me.rbRoundRobin.Checked = True
        Me.rbRoundRobin.Location = New System.Drawing.Point(163, 19)
        Me.rbRoundRobin.Name = "rbRoundRobin"
        Me.rbRoundRobin.Size = New System.Drawing.Size(88, 17)
        Me.rbRoundRobin.TabIndex = 56
        Me.rbRoundRobin.TabStop = True
        Me.rbRoundRobin.Text = "Round Robin"
        Me.ToolTip1.SetToolTip(Me.rbRoundRobin, "Each Team plays Each Other Team - Increment GameTime for Each Round/Game by Time " &
        "Increment")
        Me.rbRoundRobin.UseVisualStyleBackColor = True
        '
        'gbSchedule
        '
        Me.gbSchedule.Controls.Add(Me.GroupBox1)
        Me.gbSchedule.Controls.Add(Me.rbSingleElim)
        Me.gbSchedule.Controls.Add(Me.ddlNumber)
        Me.gbSchedule.Controls.Add(Me.ddlUnits)
        Me.gbSchedule.Controls.Add(Me.Label1)
        Me.gbSchedule.Controls.Add(Me.rbRoundRobin)
        Me.gbSchedule.Controls.Add(Me.dteGameDate)
        Me.gbSchedule.Controls.Add(Me.Label3)
        Me.gbSchedule.Location = New System.Drawing.Point(48, 62)
        Me.gbSchedule.Name = "gbSchedule"
        Me.gbSchedule.Size = New System.Drawing.Size(542, 169)
        Me.gbSchedule.TabIndex = 57
        Me.gbSchedule.TabStop = False
        Me.gbSchedule.Text = "Scheduling Method"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbIncrementRounds)
        Me.GroupBox1.Controls.Add(Me.rbIncrementGames)
        Me.GroupBox1.Location = New System.Drawing.Point(168, 106)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(206, 46)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Increment Time Between"
        '
        'rbIncrementRounds
        '
        Me.rbIncrementRounds.AutoSize = True
        Me.rbIncrementRounds.Location = New System.Drawing.Point(119, 19)
        Me.rbIncrementRounds.Name = "rbIncrementRounds"
        Me.rbIncrementRounds.Size = New System.Drawing.Size(62, 17)
        Me.rbIncrementRounds.TabIndex = 1
        Me.rbIncrementRounds.TabStop = True
        Me.rbIncrementRounds.Text = "Rounds"
        Me.ToolTip1.SetToolTip(Me.rbIncrementRounds, "Increment Game Start Time after Each Round of Games")
        Me.rbIncrementRounds.UseVisualStyleBackColor = True
        '
        'rbIncrementGames
        '
        Me.rbIncrementGames.AutoSize = True
        Me.rbIncrementGames.Checked = True
        Me.rbIncrementGames.Location = New System.Drawing.Point(25, 19)
        Me.rbIncrementGames.Name = "rbIncrementGames"
        Me.rbIncrementGames.Size = New System.Drawing.Size(58, 17)
        Me.rbIncrementGames.TabIndex = 0
        Me.rbIncrementGames.TabStop = True
        Me.rbIncrementGames.Text = "Games"
        Me.ToolTip1.SetToolTip(Me.rbIncrementGames, "Increment Game Start Time after Each Game")
        Me.rbIncrementGames.UseVisualStyleBackColor = True
        '
        'rbSingleElim
        '
        Me.rbSingleElim.AutoSize = True
        Me.rbSingleElim.Location = New System.Drawing.Point(272, 19)
        Me.rbSingleElim.Name = "rbSingleElim"
        Me.rbSingleElim.Size = New System.Drawing.Size(107, 17)
        Me.rbSingleElim.TabIndex = 62
        Me.rbSingleElim.TabStop = True
        Me.rbSingleElim.Text = "Single Elimination"
        Me.ToolTip1.SetToolTip(Me.rbSingleElim, "Teams play in a Pyramid - Single loss elimination - Game winners after Round 1 ar" &
        "e speculated")
        Me.rbSingleElim.UseVisualStyleBackColor = True
        '
        'ddlNumber
        '
        Me.ddlNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlNumber.FormattingEnabled = True
        Me.ddlNumber.Location = New System.Drawing.Point(255, 79)
        Me.ddlNumber.Name = "ddlNumber"
        Me.ddlNumber.Size = New System.Drawing.Size(50, 21)
        Me.ddlNumber.TabIndex = 1
        '
        'ddlUnits
        '
        Me.ddlUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlUnits.FormattingEnabled = True
        Me.ddlUnits.Location = New System.Drawing.Point(311, 79)
        Me.ddlUnits.Name = "ddlUnits"
        Me.ddlUnits.Size = New System.Drawing.Size(63, 21)
        Me.ddlUnits.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(23, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 24)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Time Increment:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbGameSites
        '
        Me.gbGameSites.Controls.Add(Me.lblNumberOfSites)
        Me.gbGameSites.Controls.Add(Me.Label7)
        Me.gbGameSites.Controls.Add(Me.btnSelectGenGameSites)
        Me.gbGameSites.Controls.Add(Me.rbGSGenFields)
        Me.gbGameSites.Controls.Add(Me.rbGSHome)
        Me.gbGameSites.Location = New System.Drawing.Point(48, 237)
        Me.gbGameSites.Name = "gbGameSites"
        Me.gbGameSites.Size = New System.Drawing.Size(542, 92)
        Me.gbGameSites.TabIndex = 58
        Me.gbGameSites.TabStop = False
        Me.gbGameSites.Text = "Game Sites"
        '
        'lblNumberOfSites
        '
        Me.lblNumberOfSites.AutoSize = True
        Me.lblNumberOfSites.Location = New System.Drawing.Point(435, 68)
        Me.lblNumberOfSites.Name = "lblNumberOfSites"
        Me.lblNumberOfSites.Size = New System.Drawing.Size(39, 13)
        Me.lblNumberOfSites.TabIndex = 62
        Me.lblNumberOfSites.Text = "Label6"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(250, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(179, 24)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "Number of New Sites Selected:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSelectGenGameSites
        '
        Me.btnSelectGenGameSites.Enabled = False
        Me.btnSelectGenGameSites.Location = New System.Drawing.Point(265, 39)
        Me.btnSelectGenGameSites.Name = "btnSelectGenGameSites"
        Me.btnSelectGenGameSites.Size = New System.Drawing.Size(197, 23)
        Me.btnSelectGenGameSites.TabIndex = 0
        Me.btnSelectGenGameSites.Text = "Select General Game Sites"
        Me.btnSelectGenGameSites.UseVisualStyleBackColor = True
        '
        'rbGSGenFields
        '
        Me.rbGSGenFields.AutoSize = True
        Me.rbGSGenFields.Location = New System.Drawing.Point(73, 42)
        Me.rbGSGenFields.Name = "rbGSGenFields"
        Me.rbGSGenFields.Size = New System.Drawing.Size(146, 17)
        Me.rbGSGenFields.TabIndex = 59
        Me.rbGSGenFields.TabStop = True
        Me.rbGSGenFields.Text = "Use Selected Game Sites"
        Me.rbGSGenFields.UseVisualStyleBackColor = True
        '
        'rbGSHome
        '
        Me.rbGSHome.AutoSize = True
        Me.rbGSHome.Checked = True
        Me.rbGSHome.Location = New System.Drawing.Point(73, 19)
        Me.rbGSHome.Name = "rbGSHome"
        Me.rbGSHome.Size = New System.Drawing.Size(162, 17)
        Me.rbGSHome.TabIndex = 58
        Me.rbGSHome.TabStop = True
        Me.rbGSHome.Text = "Use Home Teams Game Site"
        Me.rbGSHome.UseVisualStyleBackColor = True
        '
        'btnCreateGames
        '
        Me.btnCreateGames.Enabled = False
        Me.btnCreateGames.Location = New System.Drawing.Point(221, 345)
        Me.btnCreateGames.Name = "btnCreateGames"
        Me.btnCreateGames.Size = New System.Drawing.Size(197, 23)
        Me.btnCreateGames.TabIndex = 0
        Me.btnCreateGames.Text = "Create Games"
        Me.btnCreateGames.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(227, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 13)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "Number of Teams Selected:"
        '
        'lblNumberOfTeams
        '
        Me.lblNumberOfTeams.AutoSize = True
        Me.lblNumberOfTeams.Location = New System.Drawing.Point(372, 38)
        Me.lblNumberOfTeams.Name = "lblNumberOfTeams"
        Me.lblNumberOfTeams.Size = New System.Drawing.Size(39, 13)
        Me.lblNumberOfTeams.TabIndex = 63
        Me.lblNumberOfTeams.Text = "Label5"
        '
        'formCreateGames
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 447)
        Me.Controls.Add(Me.lblNumberOfTeams)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnCreateGames)
        Me.Controls.Add(Me.gbGameSites)
        Me.Controls.Add(Me.gbSchedule)
        Me.Controls.Add(Me.lblNumberOfGames)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSelectTeams)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnDone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formCreateGames"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Games Menu"
        Me.gbSchedule.ResumeLayout(False)
        Me.gbSchedule.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbGameSites.ResumeLayout(False)
        Me.gbGameSites.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dteGameDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnSelectTeams As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfGames As System.Windows.Forms.Label
    Friend WithEvents rbRoundRobin As System.Windows.Forms.RadioButton
    Friend WithEvents gbSchedule As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ddlNumber As System.Windows.Forms.ComboBox
    Friend WithEvents ddlUnits As System.Windows.Forms.ComboBox
    Friend WithEvents gbGameSites As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectGenGameSites As System.Windows.Forms.Button
    Friend WithEvents rbGSGenFields As System.Windows.Forms.RadioButton
    Friend WithEvents rbGSHome As System.Windows.Forms.RadioButton
    Friend WithEvents btnCreateGames As System.Windows.Forms.Button
    Friend WithEvents rbSingleElim As System.Windows.Forms.RadioButton
    Friend WithEvents lblNumberOfSites As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfTeams As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbIncrementRounds As System.Windows.Forms.RadioButton
    Friend WithEvents rbIncrementGames As System.Windows.Forms.RadioButton
End Class
