<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formLeagueAddEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblRef1Fee As System.Windows.Forms.Label
    Friend WithEvents txtR1Fee As System.Windows.Forms.TextBox
    Friend WithEvents lblRef2Fee As System.Windows.Forms.Label
    Friend WithEvents txtR2Fee As System.Windows.Forms.TextBox
    Friend WithEvents cmbLeague As ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbItems As System.Windows.Forms.ComboBox
    Friend WithEvents SB As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formLeagueAddEdit))
        Me.cmbItems = New System.Windows.Forms.ComboBox()
        Me.SB = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpBtn = New System.Windows.Forms.GroupBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblRef1Fee = New System.Windows.Forms.Label()
        Me.txtR1Fee = New System.Windows.Forms.TextBox()
        Me.lblRef2Fee = New System.Windows.Forms.Label()
        Me.txtR2Fee = New System.Windows.Forms.TextBox()
        Me.cmbLeague = New System.Windows.Forms.ComboBox()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbItems
        '
        Me.cmbItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItems.Location = New System.Drawing.Point(186, 0)
        Me.cmbItems.Name = "cmbItems"
        Me.cmbItems.Size = New System.Drawing.Size(324, 21)
        Me.cmbItems.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbItems, "Select the League to Edit, or (new) to Add.")
        '
        'SB
        '
        Me.SB.Location = New System.Drawing.Point(0, 206)
        Me.SB.Name = "SB"
        Me.SB.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.SB.ShowPanels = True
        Me.SB.Size = New System.Drawing.Size(650, 21)
        Me.SB.TabIndex = 40
        Me.SB.Text = "Ref Scheduler"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 633
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(265, 14)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 22)
        Me.cmdNext.TabIndex = 24
        Me.cmdNext.Text = "Next"
        Me.ToolTip1.SetToolTip(Me.cmdNext, "Next League")
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(180, 14)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(75, 22)
        Me.cmdPrevious.TabIndex = 23
        Me.cmdPrevious.Text = "Previous"
        Me.ToolTip1.SetToolTip(Me.cmdPrevious, "Previous League")
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(95, 14)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 22)
        Me.cmdDelete.TabIndex = 22
        Me.cmdDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete this League")
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(10, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 22)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save this Leagues info")
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(350, 14)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 22)
        Me.cmdClose.TabIndex = 26
        Me.cmdClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the Form")
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(435, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 30
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Show Ref Scheduler Help")
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(176, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "League Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnHelp)
        Me.grpBtn.Controls.Add(Me.cmdClose)
        Me.grpBtn.Controls.Add(Me.cmdNext)
        Me.grpBtn.Controls.Add(Me.cmdPrevious)
        Me.grpBtn.Controls.Add(Me.cmdDelete)
        Me.grpBtn.Controls.Add(Me.cmdSave)
        Me.grpBtn.Location = New System.Drawing.Point(65, 139)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(521, 41)
        Me.grpBtn.TabIndex = 48
        Me.grpBtn.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(141, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "League:"
        '
        'lblRef1Fee
        '
        Me.lblRef1Fee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef1Fee.Location = New System.Drawing.Point(166, 63)
        Me.lblRef1Fee.Name = "lblRef1Fee"
        Me.lblRef1Fee.Size = New System.Drawing.Size(110, 23)
        Me.lblRef1Fee.TabIndex = 51
        Me.lblRef1Fee.Text = "Ref 1 Fee:"
        Me.lblRef1Fee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtR1Fee
        '
        Me.txtR1Fee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1Fee.Location = New System.Drawing.Point(281, 65)
        Me.txtR1Fee.MaxLength = 200
        Me.txtR1Fee.Name = "txtR1Fee"
        Me.txtR1Fee.Size = New System.Drawing.Size(204, 20)
        Me.txtR1Fee.TabIndex = 50
        '
        'lblRef2Fee
        '
        Me.lblRef2Fee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef2Fee.Location = New System.Drawing.Point(166, 93)
        Me.lblRef2Fee.Name = "lblRef2Fee"
        Me.lblRef2Fee.Size = New System.Drawing.Size(110, 23)
        Me.lblRef2Fee.TabIndex = 53
        Me.lblRef2Fee.Text = "Other Refs Fee:"
        Me.lblRef2Fee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtR2Fee
        '
        Me.txtR2Fee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2Fee.Location = New System.Drawing.Point(281, 95)
        Me.txtR2Fee.MaxLength = 200
        Me.txtR2Fee.Name = "txtR2Fee"
        Me.txtR2Fee.Size = New System.Drawing.Size(204, 20)
        Me.txtR2Fee.TabIndex = 52
        '
        'cmbLeague
        '
        Me.cmbLeague.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLeague.Location = New System.Drawing.Point(281, 35)
        Me.cmbLeague.Name = "cmbLeague"
        Me.cmbLeague.Size = New System.Drawing.Size(204, 21)
        Me.cmbLeague.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.cmbLeague, "Select or Enter the League. ")
        '
        'formLeagueAddEdit
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(650, 227)
        Me.Controls.Add(Me.cmbLeague)
        Me.Controls.Add(Me.lblRef2Fee)
        Me.Controls.Add(Me.txtR2Fee)
        Me.Controls.Add(Me.lblRef1Fee)
        Me.Controls.Add(Me.txtR1Fee)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grpBtn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.cmbItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formLeagueAddEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "League - Add, Edit, Delete"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBtn.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
