<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateTableFromSql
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateTableFromSql))
        Me.txtSql = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnTestSql = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkDateTrunc = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnTableMenu = New System.Windows.Forms.Button()
        Me.cmbTable = New System.Windows.Forms.ComboBox()
        Me.lblSqlResult = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panPrimTables = New System.Windows.Forms.Panel()
        Me.lblTable = New System.Windows.Forms.Label()
        Me.panPrimTables.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSql
        '
        Me.txtSql.Location = New System.Drawing.Point(0, 37)
        Me.txtSql.Multiline = True
        Me.txtSql.Name = "txtSql"
        Me.txtSql.Size = New System.Drawing.Size(549, 110)
        Me.txtSql.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(235, 309)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(80, 27)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Cancel Element Table Definition")
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(108, 309)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(81, 27)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.btnOK, "Add Element Table")
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnTestSql
        '
        Me.btnTestSql.BackColor = System.Drawing.SystemColors.Control
        Me.btnTestSql.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnTestSql.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestSql.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTestSql.Location = New System.Drawing.Point(26, 225)
        Me.btnTestSql.Name = "btnTestSql"
        Me.btnTestSql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTestSql.Size = New System.Drawing.Size(144, 28)
        Me.btnTestSql.TabIndex = 24
        Me.btnTestSql.Text = "&Run Sql Script"
        Me.ToolTip1.SetToolTip(Me.btnTestSql, "Test Entered Sql Statement")
        Me.btnTestSql.UseVisualStyleBackColor = False
        '
        'chkDateTrunc
        '
        Me.chkDateTrunc.BackColor = System.Drawing.SystemColors.Control
        Me.chkDateTrunc.Checked = True
        Me.chkDateTrunc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDateTrunc.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDateTrunc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDateTrunc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDateTrunc.Location = New System.Drawing.Point(29, 273)
        Me.chkDateTrunc.Name = "chkDateTrunc"
        Me.chkDateTrunc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDateTrunc.Size = New System.Drawing.Size(217, 17)
        Me.chkDateTrunc.TabIndex = 26
        Me.chkDateTrunc.Text = "Date only for DateTime Fields"
        Me.ToolTip1.SetToolTip(Me.chkDateTrunc, "Include Index, Title as Available Attributes in new Element Table")
        Me.chkDateTrunc.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.Control
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Location = New System.Drawing.Point(361, 309)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(80, 27)
        Me.btnHelp.TabIndex = 32
        Me.btnHelp.Text = "&Help"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Cancel Element Table Definition")
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnTableMenu
        '
        Me.btnTableMenu.BackColor = System.Drawing.SystemColors.Control
        Me.btnTableMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnTableMenu.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTableMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTableMenu.Location = New System.Drawing.Point(377, 162)
        Me.btnTableMenu.Name = "btnTableMenu"
        Me.btnTableMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTableMenu.Size = New System.Drawing.Size(144, 28)
        Me.btnTableMenu.TabIndex = 34
        Me.btnTableMenu.Text = "Get Sql from &Table Menu"
        Me.ToolTip1.SetToolTip(Me.btnTableMenu, "Select Table and Fields to create Sql")
        Me.btnTableMenu.UseVisualStyleBackColor = False
        '
        'cmbTable
        '
        Me.cmbTable.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTable.Location = New System.Drawing.Point(136, 7)
        Me.cmbTable.Name = "cmbTable"
        Me.cmbTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTable.Size = New System.Drawing.Size(276, 21)
        Me.cmbTable.Sorted = True
        Me.cmbTable.TabIndex = 3
        Me.cmbTable.Text = "cmbTable"
        Me.ToolTip1.SetToolTip(Me.cmbTable, "Select Initial Table to create Sql from")
        '
        'lblSqlResult
        '
        Me.lblSqlResult.AutoSize = True
        Me.lblSqlResult.Location = New System.Drawing.Point(188, 230)
        Me.lblSqlResult.Name = "lblSqlResult"
        Me.lblSqlResult.Size = New System.Drawing.Size(114, 13)
        Me.lblSqlResult.TabIndex = 30
        Me.lblSqlResult.Text = "Result: Sql not yet run."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(23, 159)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(348, 64)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Enter the Select Sql Script in the above textbox .  Click the 'Run Sql Script' bu" & _
    "tton below to return the Datatable records.  The Button to the right can be used" & _
    " to generate the Sql Script."
        '
        'panPrimTables
        '
        Me.panPrimTables.Controls.Add(Me.lblTable)
        Me.panPrimTables.Controls.Add(Me.cmbTable)
        Me.panPrimTables.Dock = System.Windows.Forms.DockStyle.Top
        Me.panPrimTables.Location = New System.Drawing.Point(0, 0)
        Me.panPrimTables.Name = "panPrimTables"
        Me.panPrimTables.Size = New System.Drawing.Size(549, 35)
        Me.panPrimTables.TabIndex = 35
        '
        'lblTable
        '
        Me.lblTable.AutoSize = True
        Me.lblTable.Location = New System.Drawing.Point(33, 10)
        Me.lblTable.Name = "lblTable"
        Me.lblTable.Size = New System.Drawing.Size(97, 13)
        Me.lblTable.TabIndex = 36
        Me.lblTable.Tag = ""
        Me.lblTable.Text = "Select Initial Table:"
        '
        'frmCreateTableFromSql
        '
        Me.AcceptButton = Me.btnTestSql
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(549, 350)
        Me.Controls.Add(Me.panPrimTables)
        Me.Controls.Add(Me.btnTableMenu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.chkDateTrunc)
        Me.Controls.Add(Me.lblSqlResult)
        Me.Controls.Add(Me.btnTestSql)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtSql)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateTableFromSql"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter the Sql Select Statement"
        Me.panPrimTables.ResumeLayout(False)
        Me.panPrimTables.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSql As System.Windows.Forms.TextBox
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents btnTestSql As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents chkDateTrunc As System.Windows.Forms.CheckBox
    Friend WithEvents lblSqlResult As System.Windows.Forms.Label
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents btnTableMenu As System.Windows.Forms.Button
    Friend WithEvents panPrimTables As System.Windows.Forms.Panel
    Friend WithEvents lblTable As System.Windows.Forms.Label
    Public WithEvents cmbTable As System.Windows.Forms.ComboBox
End Class
