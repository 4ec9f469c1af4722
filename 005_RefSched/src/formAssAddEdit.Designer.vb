<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formAssAddEdit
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
        Me.cmbItems = New System.Windows.Forms.ComboBox()
        Me.SB = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbRef1 = New System.Windows.Forms.ComboBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnEMR1 = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.chkAutomaticallyNotifyRefs = New System.Windows.Forms.CheckBox()
        Me.cmbRefClass = New System.Windows.Forms.ComboBox()
        Me.GrpRef = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTravelTime = New System.Windows.Forms.Label()
        Me.lblDistance = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkRRef1 = New System.Windows.Forms.CheckBox()
        Me.chkPRef1 = New System.Windows.Forms.CheckBox()
        Me.chkCRef1 = New System.Windows.Forms.CheckBox()
        Me.chkNRef1 = New System.Windows.Forms.CheckBox()
        Me.chkAvailRefs = New System.Windows.Forms.CheckBox()
        Me.lblRef1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GrpGameStats = New System.Windows.Forms.GroupBox()
        Me.lblGame = New System.Windows.Forms.Label()
        Me.lblNumberRefs = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPay = New System.Windows.Forms.TextBox()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpRef.SuspendLayout()
        Me.GrpGameStats.SuspendLayout()
        Me.grpBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbItems
        '
        Me.cmbItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItems.Location = New System.Drawing.Point(85, 0)
        Me.cmbItems.Name = "cmbItems"
        Me.cmbItems.Size = New System.Drawing.Size(574, 21)
        Me.cmbItems.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbItems, "Select the Game to Edit, or (new) to Add.")
        '
        'SB
        '
        Me.SB.Location = New System.Drawing.Point(0, 463)
        Me.SB.Name = "SB"
        Me.SB.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.SB.ShowPanels = True
        Me.SB.Size = New System.Drawing.Size(704, 23)
        Me.SB.TabIndex = 40
        Me.SB.Text = "Ref Scheduler"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 687
        '
        'cmbRef1
        '
        Me.cmbRef1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRef1.Location = New System.Drawing.Point(95, 91)
        Me.cmbRef1.Name = "cmbRef1"
        Me.cmbRef1.Size = New System.Drawing.Size(203, 21)
        Me.cmbRef1.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cmbRef1, "Select the First Ref")
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(272, 14)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 22)
        Me.cmdNext.TabIndex = 24
        Me.cmdNext.Text = "Next"
        Me.ToolTip1.SetToolTip(Me.cmdNext, "Next Assignment from List")
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(187, 14)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(75, 22)
        Me.cmdPrevious.TabIndex = 23
        Me.cmdPrevious.Text = "Previous"
        Me.ToolTip1.SetToolTip(Me.cmdPrevious, "Previous Assignment in List")
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(102, 14)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 22)
        Me.cmdDelete.TabIndex = 22
        Me.cmdDelete.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Clear this Assignment")
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(17, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 22)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this Assignment info")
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
        'btnEMR1
        '
        Me.btnEMR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMR1.Image = Global.RefSched.My.Resources.Resources.EnvelopeHS
        Me.btnEMR1.Location = New System.Drawing.Point(303, 89)
        Me.btnEMR1.Name = "btnEMR1"
        Me.btnEMR1.Size = New System.Drawing.Size(26, 23)
        Me.btnEMR1.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.btnEMR1, "Email Ref 1")
        Me.btnEMR1.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(442, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 27
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Show Help")
        '
        'chkAutomaticallyNotifyRefs
        '
        Me.chkAutomaticallyNotifyRefs.AutoSize = True
        Me.chkAutomaticallyNotifyRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomaticallyNotifyRefs.Location = New System.Drawing.Point(95, 19)
        Me.chkAutomaticallyNotifyRefs.Name = "chkAutomaticallyNotifyRefs"
        Me.chkAutomaticallyNotifyRefs.Size = New System.Drawing.Size(337, 17)
        Me.chkAutomaticallyNotifyRefs.TabIndex = 93
        Me.chkAutomaticallyNotifyRefs.Text = "Automatically Notify Old and New Refs if Ref Assigned is changed"
        Me.ToolTip1.SetToolTip(Me.chkAutomaticallyNotifyRefs, "Default value of this checkbox is taken from the Database Preferences")
        Me.chkAutomaticallyNotifyRefs.UseVisualStyleBackColor = True
        '
        'cmbRefClass
        '
        Me.cmbRefClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRefClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRefClass.Items.AddRange(New Object() {"Home Team"})
        Me.cmbRefClass.Location = New System.Drawing.Point(95, 63)
        Me.cmbRefClass.Name = "cmbRefClass"
        Me.cmbRefClass.Size = New System.Drawing.Size(147, 21)
        Me.cmbRefClass.TabIndex = 103
        Me.ToolTip1.SetToolTip(Me.cmbRefClass, "Limit Available Refs to this Class")
        '
        'GrpRef
        '
        Me.GrpRef.Controls.Add(Me.txtPay)
        Me.GrpRef.Controls.Add(Me.Label1)
        Me.GrpRef.Controls.Add(Me.lblTravelTime)
        Me.GrpRef.Controls.Add(Me.lblDistance)
        Me.GrpRef.Controls.Add(Me.Label3)
        Me.GrpRef.Controls.Add(Me.Label5)
        Me.GrpRef.Controls.Add(Me.cmbRefClass)
        Me.GrpRef.Controls.Add(Me.Label20)
        Me.GrpRef.Controls.Add(Me.chkRRef1)
        Me.GrpRef.Controls.Add(Me.chkAutomaticallyNotifyRefs)
        Me.GrpRef.Controls.Add(Me.chkPRef1)
        Me.GrpRef.Controls.Add(Me.chkCRef1)
        Me.GrpRef.Controls.Add(Me.chkNRef1)
        Me.GrpRef.Controls.Add(Me.chkAvailRefs)
        Me.GrpRef.Controls.Add(Me.btnEMR1)
        Me.GrpRef.Controls.Add(Me.cmbRef1)
        Me.GrpRef.Controls.Add(Me.lblRef1)
        Me.GrpRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpRef.Location = New System.Drawing.Point(12, 200)
        Me.GrpRef.Name = "GrpRef"
        Me.GrpRef.Size = New System.Drawing.Size(680, 206)
        Me.GrpRef.TabIndex = 10
        Me.GrpRef.TabStop = False
        Me.GrpRef.Text = "Ref"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(201, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 24)
        Me.Label1.TabIndex = 109
        Me.Label1.Text = "Pay:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTravelTime
        '
        Me.lblTravelTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTravelTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTravelTime.Location = New System.Drawing.Point(295, 132)
        Me.lblTravelTime.Name = "lblTravelTime"
        Me.lblTravelTime.Size = New System.Drawing.Size(226, 24)
        Me.lblTravelTime.TabIndex = 108
        Me.lblTravelTime.Text = "Time"
        Me.lblTravelTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDistance
        '
        Me.lblDistance.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDistance.Location = New System.Drawing.Point(295, 113)
        Me.lblDistance.Name = "lblDistance"
        Me.lblDistance.Size = New System.Drawing.Size(226, 24)
        Me.lblDistance.TabIndex = 107
        Me.lblDistance.Text = "Distance"
        Me.lblDistance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(201, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 24)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Travel Time:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(204, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 23)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "Distance:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(30, 61)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 23)
        Me.Label20.TabIndex = 104
        Me.Label20.Text = "Class:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRRef1
        '
        Me.chkRRef1.AutoSize = True
        Me.chkRRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRRef1.Location = New System.Drawing.Point(95, 156)
        Me.chkRRef1.Name = "chkRRef1"
        Me.chkRRef1.Size = New System.Drawing.Size(74, 17)
        Me.chkRRef1.TabIndex = 94
        Me.chkRRef1.Text = "Reminded"
        Me.chkRRef1.UseVisualStyleBackColor = True
        '
        'chkPRef1
        '
        Me.chkPRef1.AutoSize = True
        Me.chkPRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPRef1.Location = New System.Drawing.Point(95, 175)
        Me.chkPRef1.Name = "chkPRef1"
        Me.chkPRef1.Size = New System.Drawing.Size(47, 17)
        Me.chkPRef1.TabIndex = 76
        Me.chkPRef1.Text = "Paid"
        Me.chkPRef1.UseVisualStyleBackColor = True
        '
        'chkCRef1
        '
        Me.chkCRef1.AutoSize = True
        Me.chkCRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCRef1.Location = New System.Drawing.Point(95, 137)
        Me.chkCRef1.Name = "chkCRef1"
        Me.chkCRef1.Size = New System.Drawing.Size(76, 17)
        Me.chkCRef1.TabIndex = 75
        Me.chkCRef1.Text = "Confirrmed"
        Me.chkCRef1.UseVisualStyleBackColor = True
        '
        'chkNRef1
        '
        Me.chkNRef1.AutoSize = True
        Me.chkNRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNRef1.Location = New System.Drawing.Point(95, 118)
        Me.chkNRef1.Name = "chkNRef1"
        Me.chkNRef1.Size = New System.Drawing.Size(62, 17)
        Me.chkNRef1.TabIndex = 74
        Me.chkNRef1.Text = "Notified"
        Me.chkNRef1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkNRef1.UseVisualStyleBackColor = True
        '
        'chkAvailRefs
        '
        Me.chkAvailRefs.AutoSize = True
        Me.chkAvailRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAvailRefs.Location = New System.Drawing.Point(95, 40)
        Me.chkAvailRefs.Name = "chkAvailRefs"
        Me.chkAvailRefs.Size = New System.Drawing.Size(118, 17)
        Me.chkAvailRefs.TabIndex = 67
        Me.chkAvailRefs.Text = "Available Refs Only"
        Me.chkAvailRefs.UseVisualStyleBackColor = True
        '
        'lblRef1
        '
        Me.lblRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef1.Location = New System.Drawing.Point(44, 89)
        Me.lblRef1.Name = "lblRef1"
        Me.lblRef1.Size = New System.Drawing.Size(45, 22)
        Me.lblRef1.TabIndex = 25
        Me.lblRef1.Text = "Ref:"
        Me.lblRef1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(25, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 23)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "# of Refs:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpGameStats
        '
        Me.GrpGameStats.Controls.Add(Me.lblGame)
        Me.GrpGameStats.Controls.Add(Me.lblNumberRefs)
        Me.GrpGameStats.Controls.Add(Me.lblStatus)
        Me.GrpGameStats.Controls.Add(Me.lblLocation)
        Me.GrpGameStats.Controls.Add(Me.Label10)
        Me.GrpGameStats.Controls.Add(Me.Label4)
        Me.GrpGameStats.Controls.Add(Me.Label8)
        Me.GrpGameStats.Controls.Add(Me.Label6)
        Me.GrpGameStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpGameStats.Location = New System.Drawing.Point(12, 38)
        Me.GrpGameStats.Name = "GrpGameStats"
        Me.GrpGameStats.Size = New System.Drawing.Size(680, 156)
        Me.GrpGameStats.TabIndex = 3
        Me.GrpGameStats.TabStop = False
        Me.GrpGameStats.Text = "Game "
        '
        'lblGame
        '
        Me.lblGame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGame.Location = New System.Drawing.Point(95, 32)
        Me.lblGame.Name = "lblGame"
        Me.lblGame.Size = New System.Drawing.Size(504, 24)
        Me.lblGame.TabIndex = 64
        Me.lblGame.Text = "Game"
        Me.lblGame.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNumberRefs
        '
        Me.lblNumberRefs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumberRefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberRefs.Location = New System.Drawing.Point(95, 111)
        Me.lblNumberRefs.Name = "lblNumberRefs"
        Me.lblNumberRefs.Size = New System.Drawing.Size(217, 24)
        Me.lblNumberRefs.TabIndex = 63
        Me.lblNumberRefs.Text = "# Refs"
        Me.lblNumberRefs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(95, 86)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(217, 24)
        Me.lblStatus.TabIndex = 62
        Me.lblStatus.Text = "Status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLocation
        '
        Me.lblLocation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(95, 61)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(217, 24)
        Me.lblLocation.TabIndex = 61
        Me.lblLocation.Text = "GameSite"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 22)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Game:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 24)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Game Status:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 23)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Game Site:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnHelp)
        Me.grpBtn.Controls.Add(Me.cmdClose)
        Me.grpBtn.Controls.Add(Me.cmdNext)
        Me.grpBtn.Controls.Add(Me.cmdPrevious)
        Me.grpBtn.Controls.Add(Me.cmdDelete)
        Me.grpBtn.Controls.Add(Me.cmdSave)
        Me.grpBtn.Location = New System.Drawing.Point(85, 412)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(534, 42)
        Me.grpBtn.TabIndex = 20
        Me.grpBtn.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 13)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "Assignment:"
        '
        'txtPay
        '
        Me.txtPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPay.Location = New System.Drawing.Point(295, 155)
        Me.txtPay.Name = "txtPay"
        Me.txtPay.Size = New System.Drawing.Size(226, 20)
        Me.txtPay.TabIndex = 110
        '
        'formAssAddEdit
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(704, 486)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.grpBtn)
        Me.Controls.Add(Me.GrpGameStats)
        Me.Controls.Add(Me.GrpRef)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.cmbItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formAssAddEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assignment - Add, Edit, Clear"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpRef.ResumeLayout(False)
        Me.GrpRef.PerformLayout()
        Me.GrpGameStats.ResumeLayout(False)
        Me.grpBtn.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNumberRefs As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblGame As System.Windows.Forms.Label
    Friend WithEvents chkAutomaticallyNotifyRefs As System.Windows.Forms.CheckBox
    Friend WithEvents chkRRef1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbRefClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblTravelTime As System.Windows.Forms.Label
    Friend WithEvents lblDistance As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPay As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnEMR1 As System.Windows.Forms.Button
    Friend WithEvents chkAvailRefs As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkPRef1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCRef1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNRef1 As System.Windows.Forms.CheckBox
    Friend WithEvents SB As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbItems As System.Windows.Forms.ComboBox
    Friend WithEvents GrpRef As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GrpGameStats As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblRef1 As System.Windows.Forms.Label
    Friend WithEvents cmbRef1 As System.Windows.Forms.ComboBox
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
