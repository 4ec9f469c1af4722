Partial Class formCreateTeams
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbLeague As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNickName1 As System.Windows.Forms.TextBox
    Friend WithEvents gbBottomBtns As System.Windows.Forms.GroupBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents clbAvl As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbSel As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents btnCreate1 As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnRemoveChecked As System.Windows.Forms.Button
    Friend WithEvents gbMethod1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbMethod2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudTeams As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNTeamsMeth2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSCL As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCreate2 As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents txtNickName As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblMeth1Desc As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formCreateTeams))
        Me.clbAvl = New System.Windows.Forms.CheckedListBox()
        Me.clbSel = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnRemoveAll = New System.Windows.Forms.Button()
        Me.btnCreate1 = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblMeth1Desc = New System.Windows.Forms.Label()
        Me.btnRemoveChecked = New System.Windows.Forms.Button()
        Me.gbMethod1 = New System.Windows.Forms.GroupBox()
        Me.gbMethod2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNickName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbLeague = New System.Windows.Forms.ComboBox()
        Me.btnCreate2 = New System.Windows.Forms.Button()
        Me.nudTeams = New System.Windows.Forms.NumericUpDown()
        Me.lblNTeamsMeth2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbSCL = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbBottomBtns = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNickName1 = New System.Windows.Forms.TextBox()
        Me.gbMethod1.SuspendLayout()
        Me.gbMethod2.SuspendLayout()
        CType(Me.nudTeams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBottomBtns.SuspendLayout()
        Me.SuspendLayout()
        '
        'clbAvl
        '
        Me.clbAvl.CheckOnClick = True
        Me.clbAvl.Location = New System.Drawing.Point(38, 92)
        Me.clbAvl.Name = "clbAvl"
        Me.clbAvl.Size = New System.Drawing.Size(152, 199)
        Me.clbAvl.TabIndex = 0
        '
        'clbSel
        '
        Me.clbSel.CheckOnClick = True
        Me.clbSel.Location = New System.Drawing.Point(214, 92)
        Me.clbSel.Name = "clbSel"
        Me.clbSel.Size = New System.Drawing.Size(152, 199)
        Me.clbSel.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Available Leagues"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(214, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Selected Leagues"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(38, 292)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(152, 23)
        Me.btnSelectAll.TabIndex = 6
        Me.btnSelectAll.Text = "Select All"
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.Location = New System.Drawing.Point(214, 315)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(152, 23)
        Me.btnRemoveAll.TabIndex = 7
        Me.btnRemoveAll.Text = "Remove All"
        '
        'btnCreate1
        '
        Me.btnCreate1.Location = New System.Drawing.Point(140, 380)
        Me.btnCreate1.Name = "btnCreate1"
        Me.btnCreate1.Size = New System.Drawing.Size(116, 23)
        Me.btnCreate1.TabIndex = 8
        Me.btnCreate1.Text = "&Create Teams"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(128, 16)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        '
        'lblMeth1Desc
        '
        Me.lblMeth1Desc.Location = New System.Drawing.Point(11, 27)
        Me.lblMeth1Desc.Name = "lblMeth1Desc"
        Me.lblMeth1Desc.Size = New System.Drawing.Size(384, 47)
        Me.lblMeth1Desc.TabIndex = 10
        Me.lblMeth1Desc.Text = "Method 1 will create a Team with the selected Teams Names for every currently defi" &
    "ned OrgType. "
        '
        'btnRemoveChecked
        '
        Me.btnRemoveChecked.Location = New System.Drawing.Point(214, 292)
        Me.btnRemoveChecked.Name = "btnRemoveChecked"
        Me.btnRemoveChecked.Size = New System.Drawing.Size(152, 23)
        Me.btnRemoveChecked.TabIndex = 11
        Me.btnRemoveChecked.Text = "Remove Checked"
        '
        'gbMethod1
        '
        Me.gbMethod1.Controls.Add(Me.Label6)
        Me.gbMethod1.Controls.Add(Me.txtNickName1)
        Me.gbMethod1.Controls.Add(Me.lblMeth1Desc)
        Me.gbMethod1.Controls.Add(Me.btnRemoveChecked)
        Me.gbMethod1.Controls.Add(Me.clbAvl)
        Me.gbMethod1.Controls.Add(Me.clbSel)
        Me.gbMethod1.Controls.Add(Me.Label1)
        Me.gbMethod1.Controls.Add(Me.btnCreate1)
        Me.gbMethod1.Controls.Add(Me.Label2)
        Me.gbMethod1.Controls.Add(Me.btnRemoveAll)
        Me.gbMethod1.Controls.Add(Me.btnSelectAll)
        Me.gbMethod1.Location = New System.Drawing.Point(12, 12)
        Me.gbMethod1.Name = "gbMethod1"
        Me.gbMethod1.Size = New System.Drawing.Size(406, 427)
        Me.gbMethod1.TabIndex = 12
        Me.gbMethod1.TabStop = False
        Me.gbMethod1.Text = "Create Teams - Method 1"
        '
        'gbMethod2
        '
        Me.gbMethod2.Controls.Add(Me.Label7)
        Me.gbMethod2.Controls.Add(Me.txtNickName)
        Me.gbMethod2.Controls.Add(Me.Label3)
        Me.gbMethod2.Controls.Add(Me.cmbLeague)
        Me.gbMethod2.Controls.Add(Me.btnCreate2)
        Me.gbMethod2.Controls.Add(Me.nudTeams)
        Me.gbMethod2.Controls.Add(Me.lblNTeamsMeth2)
        Me.gbMethod2.Controls.Add(Me.Label5)
        Me.gbMethod2.Controls.Add(Me.cmbSCL)
        Me.gbMethod2.Controls.Add(Me.Label4)
        Me.gbMethod2.Location = New System.Drawing.Point(430, 12)
        Me.gbMethod2.Name = "gbMethod2"
        Me.gbMethod2.Size = New System.Drawing.Size(319, 427)
        Me.gbMethod2.TabIndex = 13
        Me.gbMethod2.TabStop = False
        Me.gbMethod2.Text = "Create Teams - Method 2"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 155)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Nick Name (if any):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNickName
        '
        Me.txtNickName.Location = New System.Drawing.Point(156, 152)
        Me.txtNickName.MaxLength = 50
        Me.txtNickName.Name = "txtNickName"
        Me.txtNickName.Size = New System.Drawing.Size(141, 20)
        Me.txtNickName.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.txtNickName, "3rd part of Name")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "League:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLeague
        '
        Me.cmbLeague.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLeague.FormattingEnabled = True
        Me.cmbLeague.Location = New System.Drawing.Point(156, 121)
        Me.cmbLeague.Name = "cmbLeague"
        Me.cmbLeague.Size = New System.Drawing.Size(141, 21)
        Me.cmbLeague.TabIndex = 18
        '
        'btnCreate2
        '
        Me.btnCreate2.Location = New System.Drawing.Point(107, 380)
        Me.btnCreate2.Name = "btnCreate2"
        Me.btnCreate2.Size = New System.Drawing.Size(116, 23)
        Me.btnCreate2.TabIndex = 16
        Me.btnCreate2.Text = "&Create Teams"
        '
        'nudTeams
        '
        Me.nudTeams.Location = New System.Drawing.Point(156, 187)
        Me.nudTeams.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTeams.Name = "nudTeams"
        Me.nudTeams.Size = New System.Drawing.Size(141, 20)
        Me.nudTeams.TabIndex = 15
        Me.nudTeams.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblNTeamsMeth2
        '
        Me.lblNTeamsMeth2.Location = New System.Drawing.Point(10, 176)
        Me.lblNTeamsMeth2.Name = "lblNTeamsMeth2"
        Me.lblNTeamsMeth2.Size = New System.Drawing.Size(140, 65)
        Me.lblNTeamsMeth2.TabIndex = 14
        Me.lblNTeamsMeth2.Text = "Number of Teams to Create for each Organization and each League selected:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(9, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(141, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "School/Club/Group:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSCL
        '
        Me.cmbSCL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSCL.FormattingEnabled = True
        Me.cmbSCL.Location = New System.Drawing.Point(156, 91)
        Me.cmbSCL.Name = "cmbSCL"
        Me.cmbSCL.Size = New System.Drawing.Size(141, 21)
        Me.cmbSCL.Sorted = True
        Me.cmbSCL.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(307, 47)
        Me.Label4.TabIndex = 11
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(18, 16)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 14
        Me.btnOk.Text = "&Ok"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(238, 16)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 53
        Me.btnHelp.Text = "&Help"
        '
        'gbBottomBtns
        '
        Me.gbBottomBtns.Controls.Add(Me.btnHelp)
        Me.gbBottomBtns.Controls.Add(Me.btnOk)
        Me.gbBottomBtns.Controls.Add(Me.btnCancel)
        Me.gbBottomBtns.Location = New System.Drawing.Point(192, 445)
        Me.gbBottomBtns.Name = "gbBottomBtns"
        Me.gbBottomBtns.Size = New System.Drawing.Size(331, 49)
        Me.gbBottomBtns.TabIndex = 55
        Me.gbBottomBtns.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(70, 345)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 13)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "Nick Name (if any):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNickName1
        '
        Me.txtNickName1.Location = New System.Drawing.Point(216, 342)
        Me.txtNickName1.MaxLength = 50
        Me.txtNickName1.Name = "txtNickName1"
        Me.txtNickName1.Size = New System.Drawing.Size(150, 20)
        Me.txtNickName1.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.txtNickName1, "3rd part of Name")
        '
        'formCreateTeams
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(763, 503)
        Me.Controls.Add(Me.gbBottomBtns)
        Me.Controls.Add(Me.gbMethod2)
        Me.Controls.Add(Me.gbMethod1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formCreateTeams"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Teams Menu"
        Me.gbMethod1.ResumeLayout(False)
        Me.gbMethod1.PerformLayout()
        Me.gbMethod2.ResumeLayout(False)
        Me.gbMethod2.PerformLayout()
        CType(Me.nudTeams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBottomBtns.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
