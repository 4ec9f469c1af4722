<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formAnnAddEdit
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
        Me.components = New System.ComponentModel.Container
        Me.SB = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.cmbItems = New System.Windows.Forms.ComboBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.grpBtn = New System.Windows.Forms.GroupBox
        Me.HP = New System.Windows.Forms.HelpProvider
        Me.gbAnn = New System.Windows.Forms.GroupBox
        Me.chkHideAnn = New System.Windows.Forms.CheckBox
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.GVAnn = New System.Windows.Forms.DataGridView
        Me.MessGrid = New System.Windows.Forms.Label
        Me.MessSelect = New System.Windows.Forms.Label
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBtn.SuspendLayout()
        Me.gbAnn.SuspendLayout()
        CType(Me.GVAnn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SB
        '
        Me.SB.Location = New System.Drawing.Point(0, 508)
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
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(22, 14)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 22)
        Me.cmdClose.TabIndex = 26
        Me.cmdClose.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close the Form")
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(107, 14)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 27
        Me.btnHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Show Help")
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(23, 195)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(182, 22)
        Me.btnUpdate.TabIndex = 22
        Me.btnUpdate.Text = "Update Selected Announcement"
        Me.ToolTip1.SetToolTip(Me.btnUpdate, "Update Selected Announcement")
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(232, 195)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(182, 22)
        Me.btnAdd.TabIndex = 23
        Me.btnAdd.Text = "Add New Announcement"
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Add New Announcement")
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(441, 195)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(182, 22)
        Me.btnDelete.TabIndex = 24
        Me.btnDelete.Text = "Delete Selected Announcement"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Delete Selected Announcement")
        '
        'cmbItems
        '
        Me.cmbItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItems.Location = New System.Drawing.Point(384, 6)
        Me.cmbItems.Name = "cmbItems"
        Me.cmbItems.Size = New System.Drawing.Size(71, 21)
        Me.cmbItems.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbItems, "Select the Game to Edit, or (new) to Add.")
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(23, 19)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 22)
        Me.btnClear.TabIndex = 27
        Me.btnClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnClear, "Clear the Announcement")
        '
        'grpBtn
        '
        Me.grpBtn.Controls.Add(Me.btnHelp)
        Me.grpBtn.Controls.Add(Me.cmdClose)
        Me.grpBtn.Location = New System.Drawing.Point(250, 449)
        Me.grpBtn.Name = "grpBtn"
        Me.grpBtn.Size = New System.Drawing.Size(205, 42)
        Me.grpBtn.TabIndex = 20
        Me.grpBtn.TabStop = False
        '
        'gbAnn
        '
        Me.gbAnn.Controls.Add(Me.btnClear)
        Me.gbAnn.Controls.Add(Me.btnDelete)
        Me.gbAnn.Controls.Add(Me.btnAdd)
        Me.gbAnn.Controls.Add(Me.btnUpdate)
        Me.gbAnn.Controls.Add(Me.chkHideAnn)
        Me.gbAnn.Controls.Add(Me.txtMessage)
        Me.gbAnn.Location = New System.Drawing.Point(28, 20)
        Me.gbAnn.Name = "gbAnn"
        Me.gbAnn.Size = New System.Drawing.Size(647, 234)
        Me.gbAnn.TabIndex = 44
        Me.gbAnn.TabStop = False
        Me.gbAnn.Text = "Announcement"
        '
        'chkHideAnn
        '
        Me.chkHideAnn.AutoSize = True
        Me.chkHideAnn.Location = New System.Drawing.Point(281, 167)
        Me.chkHideAnn.Name = "chkHideAnn"
        Me.chkHideAnn.Size = New System.Drawing.Size(123, 17)
        Me.chkHideAnn.TabIndex = 1
        Me.chkHideAnn.Text = "Hide Announcement"
        Me.chkHideAnn.UseVisualStyleBackColor = True
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(23, 42)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(600, 119)
        Me.txtMessage.TabIndex = 0
        '
        'GVAnn
        '
        Me.GVAnn.AllowUserToAddRows = False
        Me.GVAnn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GVAnn.Location = New System.Drawing.Point(28, 293)
        Me.GVAnn.MultiSelect = False
        Me.GVAnn.Name = "GVAnn"
        Me.GVAnn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GVAnn.Size = New System.Drawing.Size(647, 150)
        Me.GVAnn.TabIndex = 45
        '
        'MessGrid
        '
        Me.MessGrid.AutoSize = True
        Me.MessGrid.Location = New System.Drawing.Point(309, 274)
        Me.MessGrid.Name = "MessGrid"
        Me.MessGrid.Size = New System.Drawing.Size(0, 13)
        Me.MessGrid.TabIndex = 46
        '
        'MessSelect
        '
        Me.MessSelect.AutoSize = True
        Me.MessSelect.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MessSelect.Location = New System.Drawing.Point(306, 29)
        Me.MessSelect.Name = "MessSelect"
        Me.MessSelect.Size = New System.Drawing.Size(0, 13)
        Me.MessSelect.TabIndex = 47
        '
        'formAnnAddEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(704, 531)
        Me.Controls.Add(Me.MessSelect)
        Me.Controls.Add(Me.MessGrid)
        Me.Controls.Add(Me.GVAnn)
        Me.Controls.Add(Me.gbAnn)
        Me.Controls.Add(Me.grpBtn)
        Me.Controls.Add(Me.SB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formAnnAddEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Announcements - Add, Edit, Delete"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBtn.ResumeLayout(False)
        Me.gbAnn.ResumeLayout(False)
        Me.gbAnn.PerformLayout()
        CType(Me.GVAnn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbAnn As System.Windows.Forms.GroupBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents chkHideAnn As System.Windows.Forms.CheckBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents GVAnn As System.Windows.Forms.DataGridView
    Friend WithEvents cmbItems As System.Windows.Forms.ComboBox
    Friend WithEvents MessGrid As System.Windows.Forms.Label
    Friend WithEvents MessSelect As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents SB As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpBtn As System.Windows.Forms.GroupBox
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
